using System;

namespace LanraNix.Utilities
{
    /// <summary>
    /// Normalizes the two-letter Form 5498 code boxes.
    /// </summary>
    public static class ExcelUtil
    {
        // Box 13c postponed/late contribution codes.
        private static readonly string[] Codes13 = { "PO", "FD", "EO", "SC" };
        // Box 14b repayment codes.
        private static readonly string[] Codes14 = { "QR", "DD", "BA" };

        /// <summary>
        /// Upper-cases a box 13c code and puts swapped letters of a known code back in order (e.g. "df" to "FD").
        /// </summary>
        public static string ArrangeCode13Of5498(string code)
        {
            return Arrange(code, Codes13);
        }

        /// <summary>
        /// Upper-cases a box 14b code and puts swapped letters of a known code back in order (e.g. "rq" to "QR").
        /// </summary>
        public static string ArrangeCode14Of5498(string code)
        {
            return Arrange(code, Codes14);
        }

        private static string Arrange(string code, string[] known)
        {
            if (string.IsNullOrEmpty(code))
            {
                return code;
            }
            var upper = code.Trim().ToUpperInvariant();
            if (upper.Length == 2 && Array.IndexOf(known, upper) < 0)
            {
                var swapped = new string(new[] { upper[1], upper[0] });
                if (Array.IndexOf(known, swapped) >= 0)
                {
                    return swapped;
                }
            }
            return upper;
        }
    }
}
