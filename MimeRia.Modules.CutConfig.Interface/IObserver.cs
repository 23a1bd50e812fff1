namespace MimeRia.Modules.CutConfig.Interface
{
    /// <summary>
    /// The dataObject is passed by ref, so an observer may replace the subject's object reference.
    /// </summary>
    public interface IObserver
    {
        // Called to update the observer with state passed from the subject.
        bool Update(string state);
        //Called to pass more complex states ,which can be either a object or a array of objects.
        bool Update(string state, ref object dataObject);

    }
}
