using System;
using System.Collections.Generic;
using System.ComponentModel;

namespace LanraNix.Utilities
{
    /// <summary>
    /// Enum helpers for display text and combo box lists.
    /// </summary>
    public static class EnumUtil
    {
        /// <summary>
        /// Returns the value's [Description] text, or its name when it has none. Null gives "".
        /// </summary>
        public static string GetEnumDescription(Enum value)
        {
            if (value == null)
            {
                return string.Empty;
            }
            // An enum may give one value several names; the name that carries a description wins.
            foreach (var field in value.GetType().GetFields(System.Reflection.BindingFlags.Public | System.Reflection.BindingFlags.Static))
            {
                var attributes = (DescriptionAttribute[])field.GetCustomAttributes(typeof(DescriptionAttribute), false);
                if (attributes.Length > 0 && Equals(field.GetValue(null), value))
                {
                    return attributes[0].Description;
                }
            }
            return value.ToString();
        }

        /// <summary>
        /// One pair per enum value in value order: Key is the enum value (the ValueMember,
        /// so SelectedValue is the enum) and Value is its description (the DisplayMember). A new
        /// list is returned on each call so combo boxes do not share a binding position.
        /// </summary>
        public static List<KeyValuePair<T, string>> GetListEnumDescriptions<T>() where T : struct, Enum
        {
            var list = new List<KeyValuePair<T, string>>();
            foreach (T item in Enum.GetValues(typeof(T)))
            {
                if (list.Exists(pair => pair.Key.Equals(item)))
                {
                    continue;
                }
                list.Add(new KeyValuePair<T, string>(item, GetEnumDescription(item)));
            }
            return list;
        }
    }
}
