/*
 * Subject contract for observers: attach, detach and notify them, with state carried as a string.
 */
namespace MimeRia.Modules.CutConfig.Interface
{
    public interface IObservable
    {
        bool Attach(ref IObserver observer);
        bool Detach(ref IObserver observer);
        void Notify();

        string getState();
        bool setState(string state);

    }
}
