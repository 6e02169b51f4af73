/*
 * Declares three attributes that attach a string or a flag to enum members, plus extension methods
 * that read the file-abbreviation and list-description attributes back from an enum value by
 * reflection. Each lookup goes from the value to its member name, from the name to the field, and
 * from the field to the attribute. It returns null as soon as any of these steps finds nothing.
 */
using System;
using System.Reflection;

namespace System.ComponentModel
{
    /// <summary>
    /// Carries a short text for the member it decorates; FileAbbreviation below and
    /// EnumHelper&lt;T&gt;.GetFileAbbreviation read it back.
    /// </summary>
    public class FileAbbreviationAttribute : Attribute
    {
        public string FileAbbreviation;
        public FileAbbreviationAttribute(string fileAbbreviation)
        {
            this.FileAbbreviation = fileAbbreviation;
        }
    }

    public class ListDescriptionAttribute : Attribute
    {
        public string ListDescription;
        public ListDescriptionAttribute(string description)
        {
            this.ListDescription = description;
        }
    }

    public class IsVisibleAttribute : Attribute
    {
        public bool IsVisible;
        public IsVisibleAttribute(bool visible)
        {
            this.IsVisible = visible;
        }
    }
}

namespace TelleRex
{
    public static class EnumExtensions
    {
        /// <summary>
        /// Returns null rather than a fallback in two cases: when the value has no defined name, as
        /// for an undefined numeric value, and when the member has no FileAbbreviationAttribute. A
        /// null value throws at GetType.
        /// </summary>
        public static string FileAbbreviation(this System.Enum value)
        {
            Type type = value.GetType();
            string name = System.Enum.GetName(type, value);
            if (name == null)
            {
                return null;
            }

            FieldInfo field = type.GetField(name);
            if (field == null)
            {
                return null;
            }

            var attr = Attribute.GetCustomAttribute(field,
                typeof(System.ComponentModel.FileAbbreviationAttribute)) as System.ComponentModel.FileAbbreviationAttribute;
            if (attr == null)
            {
                return null;
            }

            return attr.FileAbbreviation;
        }

        /// <summary>
        /// Works the same way as FileAbbreviation but reads ListDescriptionAttribute, with the same
        /// null results.
        /// </summary>
        public static string ListDescription(this System.Enum value)
        {
            Type type = value.GetType();
            string name = System.Enum.GetName(type, value);
            if (name == null)
            {
                return null;
            }

            FieldInfo field = type.GetField(name);
            if (field == null)
            {
                return null;
            }

            var attr = Attribute.GetCustomAttribute(field,
                typeof(System.ComponentModel.ListDescriptionAttribute)) as System.ComponentModel.ListDescriptionAttribute;
            if (attr == null)
            {
                return null;
            }

            return attr.ListDescription;
        }
    }
}
