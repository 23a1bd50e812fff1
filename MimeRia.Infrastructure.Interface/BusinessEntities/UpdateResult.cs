/*
 * Pairs a success flag with a message text, as two plain properties with no logic.
 */
namespace MimeRia.Infrastructure.Interface.BusinessEntities
{
    public class UpdateResult
    {
        private bool result;
        private string message;

        public bool Result
        {
            get { return result; }
            set { result = value; }
        }

        public string Message
        {
            get { return message; }
            set { message = value; }
        }
    }
}
