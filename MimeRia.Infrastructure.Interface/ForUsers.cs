using System;

namespace MimeRia.Infrastructure.Interface
{
    /// <summary>Marks a field that the mandatory-field check of its view leaves out.</summary>
    [AttributeUsage(AttributeTargets.Field | AttributeTargets.Property)]
    public class IgnoreValidationAttribute : Attribute { }
}
