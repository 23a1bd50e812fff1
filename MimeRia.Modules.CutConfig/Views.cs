namespace MimeRia.Modules.CutConfig
{
    // The views of the settings sub-dialogs: their presenters reach them through these.
    public interface IAlpineSettingsSawsView { }
    public interface IAlpineSettingsMarkingView { }
    public interface IAlpineSettingsLabelView { }
    public interface IHundeggerSettingsSawsView { }
    public interface IHundeggerSettingsMarkingView { }
    public interface IHundeggerSettingsLabelView { }
    public interface IOptimizerSettingsView { }
    public interface ILabelDetailView { }
    public interface IFontsView { }
}

namespace MimeRia.Modules.CutConfig
{
    /// <summary>The settings dialog, as its presenter sees it.</summary>
    public interface IApplicationSettingsView { }
}
