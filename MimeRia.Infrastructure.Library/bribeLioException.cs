using System;

namespace MimeRia.Infrastructure.Library
{
    /// <summary>
    /// An error whose text is a message of bribeLioConfigSettings.xml: Message holds the message id,
    /// Parameter the value put into the message's {0}.
    /// </summary>
    public class bribeLioException : ApplicationException
    {
        public bribeLioException(string messageId) : base(messageId) { }

        public bribeLioException(string messageId, string parameter) : base(messageId) { Parameter = parameter; }

        public bribeLioException(string messageId, Exception innerException) : base(messageId, innerException) { }

        public string Parameter { get; }
    }
}
