/*
 * Looks up an enum member of T by a case-insensitive name and reads one of four attributes from
 * it: description, list description, file abbreviation or visibility. The text lookups return an
 * empty string when no member matches and fall back to the member's own name when the attribute is
 * missing. The visibility lookup returns false in both cases.
 */
using System;
using System.Linq;
using System.ComponentModel;
using System.Reflection;

namespace TelleRex
{
    /// <summary>
    /// T must be an enum type; Enum.GetNames throws ArgumentException for any other type.
    /// </summary>
    public static class EnumHelper<T>
    {
        public static string GetDescription(string value)
        {
            Type type = typeof(T);
            // Matching uses the current culture and ignores case, so "cash" finds a member named
            // Cash. The member's own spelling is what is then looked up and returned.
            var items = from f in Enum.GetNames(type)
                        where f.Equals(value, StringComparison.CurrentCultureIgnoreCase)
                        select f;

            // If we have a match.
            string name = items.FirstOrDefault();
            if (name == null)
            {
                return string.Empty;
            }
            FieldInfo field = type.GetField(name);
            object[] attrs = field.GetCustomAttributes(typeof(DescriptionAttribute), false);
            // Only attributes declared directly on the field are considered, and the first one is
            // used. Without one the result is the member name, e.g. Cash rather than the caller's
            // cash.
            return (attrs.Length > 0) ? ((DescriptionAttribute)attrs[0]).Description : name;
        }

        public static string GetListDescription(string value)
        {
            Type type = typeof(T);
            var items = from f in Enum.GetNames(type)
                        where f.Equals(value, StringComparison.CurrentCultureIgnoreCase)
                        select f;

            // If we have a match.
            string name = items.FirstOrDefault();
            if (name == null)
            {
                return string.Empty;
            }
            FieldInfo field = type.GetField(name);
            object[] attrs = field.GetCustomAttributes(typeof(ListDescriptionAttribute), false);
            return (attrs.Length > 0) ? ((ListDescriptionAttribute)attrs[0]).ListDescription : name;
        }

        public static string GetFileAbbreviation(string value)
        {
            Type type = typeof(T);
            var items = from f in Enum.GetNames(type)
                        where f.Equals(value, StringComparison.CurrentCultureIgnoreCase)
                        select f;

            string name = items.FirstOrDefault();
            if (name == null)
            {
                return string.Empty;
            }
            FieldInfo field = type.GetField(name);
            object[] attrs = field.GetCustomAttributes(typeof(FileAbbreviationAttribute), false);
            return (attrs.Length > 0) ? ((FileAbbreviationAttribute)attrs[0]).FileAbbreviation : name;
        }

        /// <summary>
        /// Returns false both for an unknown name and for a member without an IsVisibleAttribute.
        /// </summary>
        public static bool GetIsVisible(string value)
        {
            Type type = typeof(T);
            var items = from f in Enum.GetNames(type)
                        where f.Equals(value, StringComparison.CurrentCultureIgnoreCase)
                        select f;

            string name = items.FirstOrDefault();
            if (name == null)
            {
                return false;
            }
            FieldInfo field = type.GetField(name);
            object[] attrs = field.GetCustomAttributes(typeof(IsVisibleAttribute), false);
            return (attrs.Length > 0) ? ((IsVisibleAttribute)attrs[0]).IsVisible : false;
        }
    }
}
