using System;
using System.Configuration;

namespace LanraNix.Utilities.Core
{
    /// <summary>
    /// Application defaults, each optionally overridden by an appSettings entry of the same key.
    /// </summary>
    public static class DefaultProperty
    {
        /// <summary>
        /// Key of the amount format. "0.00" means two decimals, anything else means none.
        /// </summary>
        public const string DECIMAL_STRING = "DECIMAL_STRING";

        /// <summary>
        /// Returns the appSettings value for the key when present, else the built-in default
        /// (empty for unknown keys). Never throws: it runs inside a static initializer.
        /// </summary>
        public static string Get(string key)
        {
            if (string.IsNullOrEmpty(key))
            {
                return string.Empty;
            }
            try
            {
                var value = ConfigurationManager.AppSettings[key];
                if (!string.IsNullOrEmpty(value))
                {
                    return value;
                }
            }
            catch (Exception)
            {
                // A broken config file falls back to the built-in default.
            }
            return key == DECIMAL_STRING ? "0.00" : string.Empty;
        }
    }
}
