/*
 * Defines an exception type whose text is assigned through its own Message property after it is
 * created.
 */
using System;

namespace MimeRia.Modules.SharedServices.Services.Interface
{
    public class InvalidShipmentDateException : Exception
    {
        private string message;
        public string Message { get { return this.message; } set { message = value; } }
    }
}
