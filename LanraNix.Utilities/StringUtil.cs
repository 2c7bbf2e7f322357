using System.Linq;
using System.Text;

namespace LanraNix.Utilities
{
    /// <summary>
    /// String helpers and the shared last-dialog result.
    /// </summary>
    public static class StringUtil
    {
        /// <summary>
        /// Result of the last MyMsg.XMsgBox, written and read by the callers.
        /// </summary>
        public static int RetVar;

        /// <summary>
        /// Keeps ASCII letters and digits only. Null gives "".
        /// </summary>
        public static string AlphaNumericOnly(string value)
        {
            if (string.IsNullOrEmpty(value))
            {
                return string.Empty;
            }
            var sb = new StringBuilder(value.Length);
            foreach (var c in value)
            {
                if ((c >= 'A' && c <= 'Z') || (c >= 'a' && c <= 'z') || (c >= '0' && c <= '9'))
                {
                    sb.Append(c);
                }
            }
            return sb.ToString();
        }

        /// <summary>
        /// Formats a 9-digit TIN as an SSN (123-45-6789) or an EIN (12-3456789). Anything that
        /// does not hold exactly 9 digits is returned unchanged.
        /// </summary>
        public static string GetFormattedTaxId(string taxId, bool isSsn)
        {
            if (string.IsNullOrEmpty(taxId))
            {
                return taxId;
            }
            var digits = new string(taxId.Where(char.IsDigit).ToArray());
            if (digits.Length != 9 || digits.Length != taxId.Count(c => c != '-' && c != ' '))
            {
                return taxId;
            }
            return isSsn
                ? digits.Substring(0, 3) + "-" + digits.Substring(3, 2) + "-" + digits.Substring(5)
                : digits.Substring(0, 2) + "-" + digits.Substring(2);
        }

        /// <summary>
        /// First length characters, or the whole string when shorter. Null gives "".
        /// </summary>
        public static string GetLeft(string value, int length)
        {
            if (string.IsNullOrEmpty(value) || length <= 0)
            {
                return string.Empty;
            }
            return value.Length <= length ? value : value.Substring(0, length);
        }
    }
}
