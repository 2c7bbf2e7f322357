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
            var name = value.ToString();
            var field = value.GetType().GetField(name);
            if (field == null)
            {
                // Combined flags or an undefined number have no field of their own.
                return name;
            }
            var attributes = (DescriptionAttribute[])field.GetCustomAttributes(typeof(DescriptionAttribute), false);
            return attributes.Length > 0 ? attributes[0].Description : name;
        }

        /// <summary>
        /// One pair per enum member in declaration order: Key is the enum value (the ValueMember,
        /// so SelectedValue is the enum) and Value is its description (the DisplayMember). A new
        /// list is returned on each call so combo boxes do not share a binding position.
        /// </summary>
        public static List<KeyValuePair<T, string>> GetListEnumDescriptions<T>() where T : struct, Enum
        {
            var list = new List<KeyValuePair<T, string>>();
            foreach (T item in Enum.GetValues(typeof(T)))
            {
                list.Add(new KeyValuePair<T, string>(item, GetEnumDescription(item)));
            }
            return list;
        }
    }
}
