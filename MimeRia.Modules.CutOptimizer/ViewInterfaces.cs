namespace MimeRia.Modules.CutOptimizer
{
    /// <summary>The views of the cut optimizer module, as their presenters know them.</summary>
    public interface IBatchNavigationView { }

    public interface IBatchDetailView { }

    public interface RenvoRaOptimizationScenariosView { }
}
