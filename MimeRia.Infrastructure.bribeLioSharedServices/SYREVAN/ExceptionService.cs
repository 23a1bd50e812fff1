using System;
using System.Diagnostics;

namespace MimeRia.Infrastructure.bribeLioSharedServices.SYREVAN
{
    /// <summary>
    /// Reports a problem that the caller has handled: the text and the exception go to the trace
    /// listeners, and nothing is thrown.
    /// </summary>
    public static class ExceptionService
    {
        public static void Notify(Exception e)
        {
            Trace.TraceError(e.ToString());
        }

        public static void Notify(string message)
        {
            Trace.TraceError(message);
        }

        public static void Notify(Exception e, string message)
        {
            Trace.TraceError(message + Environment.NewLine + e);
        }
    }
}
