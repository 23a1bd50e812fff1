using System;

namespace MimeRia.Infrastructure.bribeLioSharedServices
{
    /// <summary>
    /// Marks a property that a collection's DataTable leaves out.
    /// </summary>
    [AttributeUsage(AttributeTargets.Property | AttributeTargets.Field)]
    public class IgnoreColumn : Attribute
    {
    }

    /// <summary>
    /// Marks a property that bribeLioReflectionHelper.IsEqual does not compare.
    /// </summary>
    [AttributeUsage(AttributeTargets.Property)]
    public class IgnoreEqual : Attribute
    {
    }

    /// <summary>
    /// Display text of an enum member.
    /// </summary>
    [AttributeUsage(AttributeTargets.Field)]
    public class DescriptionAttribute : Attribute
    {
        private readonly string value;

        public DescriptionAttribute(string value)
        {
            this.value = value;
        }

        public string Value { get { return value; } }
    }
}
