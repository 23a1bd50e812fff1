/*
 * Replaces CAB's module loader service with one that checks each module type's ModulePermission
 * attribute against the current principal's policy before loading it.
 */
using System;
using System.Windows.Forms;
using Microsoft.Practices.CompositeUI;
using Microsoft.Practices.CompositeUI.Services;
using Microsoft.Practices.CompositeUI.WinForms;
using MimeRia.Infrastructure.Interface;
using MimeRia.Infrastructure.Library.Services;

namespace MimeRia.Infrastructure.Library
{
    /// <summary>
    /// The program's CAB application: a form shell whose module loader loads a module marked
    /// [ModulePermission(name)] only when the logged-in user's policy lets it load.
    /// </summary>
    public abstract class SmartClientApplication<TWorkItem, TShell> : FormShellApplication<TWorkItem, TShell>
        where TWorkItem : WorkItem, new()
        where TShell : Form
    {
        protected override void AddServices()
        {
            base.AddServices();
            // The default loader is removed before the replacement is added, so the root work item
            // keeps only the permission-checking one.
            RootWorkItem.Services.Remove<IModuleLoaderService>();
            RootWorkItem.Services.Add<IModuleLoaderService>(new PermissionModuleLoaderService());
        }

        private class PermissionModuleLoaderService : ModuleLoaderService
        {
            protected override void LoadModule(WorkItem workItem, Type moduleType)
            {
                ModulePermissionAttribute permission = (ModulePermissionAttribute)Attribute.GetCustomAttribute(moduleType, typeof(ModulePermissionAttribute));
                // A module without the attribute always loads; one with it loads only when a
                // policy row naming its ModuleName holds "true", and is otherwise skipped without
                // an error.
                if (permission == null || bribeLioAuthorizationService.Allows(permission.ModuleName))
                    base.LoadModule(workItem, moduleType);
            }
        }
    }
}
