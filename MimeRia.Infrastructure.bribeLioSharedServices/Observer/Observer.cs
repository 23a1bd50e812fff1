namespace MimeRia.Infrastructure.bribeLioSharedServices.Observer
{
    /// <summary>
    /// Receives the state string that its subject passes on Notify.
    /// </summary>
    public interface IObserver
    {
        bool Update(string state);
        bool Update(string state, ref object dataObject);
    }

    public interface IObservable
    {
        bool Attach(ref IObserver observer);
        bool Detach(ref IObserver observer);
        void Notify();
        string getState();
        bool setState(string state);
    }
}
