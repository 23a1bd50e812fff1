// Stand-in for CAB: modules, the module catalog, authentication and the form shell application.
using System;
using System.Collections.Generic;
using System.Drawing;
using System.IO;
using System.Reflection;
using System.Threading;
using System.Windows.Forms;
using System.Xml;
using Microsoft.Practices.CompositeUI.Commands;
using Microsoft.Practices.CompositeUI.Configuration;
using Microsoft.Practices.CompositeUI.Menus;
using Microsoft.Practices.CompositeUI.Services;
using Microsoft.Practices.CompositeUI.SmartParts;
using Microsoft.Practices.CompositeUI.UIElements;

namespace Microsoft.Practices.CompositeUI
{
    /// <summary>The entry of a module assembly: built in the root work item, then Load is called.</summary>
    public abstract class ModuleInit
    {
        public virtual void Load() { }
    }
}

namespace Microsoft.Practices.CompositeUI.Services
{
    /// <summary>Signs the user in before the shell is created.</summary>
    public interface IAuthenticationService
    {
        void Authenticate();
    }

    /// <summary>Loads module assemblies into a work item.</summary>
    public interface IModuleLoaderService
    {
        void Load(WorkItem workItem, params IModuleInfo[] modules);
    }

    /// <summary>
    /// Loads each module assembly (relative to the exe's folder) in the given order; each public ModuleInit
    /// class in it goes through LoadModule: built into the work item's Items, then its Load is called.
    /// </summary>
    public class ModuleLoaderService : IModuleLoaderService
    {
        public void Load(WorkItem workItem, params IModuleInfo[] modules)
        {
            foreach (var info in modules)
            {
                var assembly = Assembly.LoadFrom(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, info.AssemblyFile));
                foreach (var type in assembly.GetExportedTypes())
                    if (!type.IsAbstract && typeof(ModuleInit).IsAssignableFrom(type)) LoadModule(workItem, type);
            }
        }

        /// <summary>Builds one module and loads it; a loader that checks permissions overrides this.</summary>
        protected virtual void LoadModule(WorkItem workItem, Type moduleType) => ((ModuleInit)workItem.Items.AddNew(moduleType, null)).Load();
    }
}

namespace Microsoft.Practices.CompositeUI.Configuration
{
    public interface IModuleInfo
    {
        string AssemblyFile { get; }
    }

    public class ModuleInfo : IModuleInfo
    {
        public ModuleInfo(string assemblyFile) { AssemblyFile = assemblyFile; }
        public string AssemblyFile { get; }
    }

    /// <summary>Says which modules to load, in order.</summary>
    public interface IModuleEnumerator
    {
        IModuleInfo[] EnumerateModules();
    }

    /// <summary>
    /// The module catalog: an XML file beside the exe (ProfileCatalog.xml by default) such as
    /// &lt;Modules&gt;&lt;Module AssemblyFile="MimeRia.Infrastructure.Module.dll" /&gt;...&lt;/Modules&gt;;
    /// each Module element names one assembly file, loaded in file order. No file, no modules.
    /// </summary>
    public class FileCatalogModuleEnumerator : IModuleEnumerator
    {
        readonly string catalogFile;

        public FileCatalogModuleEnumerator(string catalogFile) { this.catalogFile = catalogFile; }

        public IModuleInfo[] EnumerateModules()
        {
            var path = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, catalogFile);
            var modules = new List<IModuleInfo>();
            if (!File.Exists(path)) return modules.ToArray();
            var doc = new XmlDocument();
            doc.Load(path);
            foreach (XmlElement entry in doc.GetElementsByTagName("Module")) modules.Add(new ModuleInfo(entry.GetAttribute("AssemblyFile")));
            return modules.ToArray();
        }
    }
}

namespace Microsoft.Practices.CompositeUI.WinForms
{
    /// <summary>Where and how a smart part is shown in a window.</summary>
    public class WindowSmartPartInfo : SmartPartInfo
    {
        public Point Location { get; set; }
    }

    /// <summary>
    /// An application whose shell is a form. Run: creates the root work item, adds the required services (command
    /// adapter map, UI adapter factory catalog, module enumerator over ProfileCatalog.xml, module loader; AddServices
    /// may replace these by Services.Remove and Add), calls AddServices, builds the application object into the root work item,
    /// authenticates through the IAuthenticationService service if one was added, builds the shell form into the
    /// root work item, calls AfterShellCreated, loads the modules that the enumerator lists through the loader,
    /// then runs the message loop on the shell.
    /// </summary>
    public abstract class FormShellApplication<TWorkItem, TShell> where TWorkItem : WorkItem, new() where TShell : Form
    {
        public const string ModuleCatalogFile = "ProfileCatalog.xml";

        public TWorkItem RootWorkItem { get; private set; }
        public TShell Shell { get; private set; }

        public void Run()
        {
            if (!(SynchronizationContext.Current is WindowsFormsSynchronizationContext))
                SynchronizationContext.SetSynchronizationContext(new WindowsFormsSynchronizationContext());
            RootWorkItem = new TWorkItem();
            RootWorkItem.BuildUp(RootWorkItem);
            var adapters = new CommandAdapterMapService();
            adapters.Register(typeof(ToolStripItem), typeof(ToolStripItemCommandAdapter));
            adapters.Register(typeof(Control), typeof(ControlCommandAdapter));
            RootWorkItem.Services.Add<ICommandAdapterMapService>(adapters);
            var sites = new UIElementAdapterFactoryCatalog();
            sites.RegisterFactory(new ToolStripUIAdapterFactory());
            RootWorkItem.Services.Add<IUIElementAdapterFactoryCatalog>(sites);
            RootWorkItem.Services.Add<IModuleEnumerator>(new FileCatalogModuleEnumerator(ModuleCatalogFile));
            RootWorkItem.Services.Add<IModuleLoaderService>(new ModuleLoaderService());
            AddServices();
            RootWorkItem.BuildUp(this);
            RootWorkItem.Services.Get<IAuthenticationService>()?.Authenticate();
            Shell = RootWorkItem.Items.AddNew<TShell>();
            AfterShellCreated();
            RootWorkItem.Services.Get<IModuleLoaderService>(true).Load(RootWorkItem, RootWorkItem.Services.Get<IModuleEnumerator>(true).EnumerateModules());
            Application.Run(Shell);
        }

        /// <summary>Adds the application's own services to the root work item.</summary>
        protected virtual void AddServices() { }

        /// <summary>Runs once the shell form is built, before the modules load.</summary>
        protected virtual void AfterShellCreated() { }
    }
}
