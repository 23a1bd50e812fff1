/*
 * Defines a delegate type for callbacks that receive one bool flag.
 */
namespace MimeRia.Modules.Jobs
{
    public delegate void ImportOK(bool isOK);
}
