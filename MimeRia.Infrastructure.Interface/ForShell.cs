/*
 * Declares the message-box display options and the service contracts that the shell and modules
 * use. It also holds the login view contract, a one-value event args type, and the root work item,
 * which exposes each service by looking it up in its Services collection. WorkItemController
 * receives that root work item by injection and reaches the shell service through it. Run is a
 * module's entry point and does nothing unless a subclass overrides it.
 */
using System;
using System.Windows.Forms;
using Microsoft.Practices.CompositeUI;
using MimeRia.Infrastructure.Interface.Constants;
using MimeRia.Infrastructure.Interface.Services;

namespace MimeRia.Infrastructure.Interface.Constants
{
    /// <summary>The buttons or kind of a message box (several spellings of one option stand side by side).</summary>
    public enum DisplayOption { OK, Ok, OkOnly, Message, ShowAlways, ShowOnce, OKCancel, OkCancel, OK_CANCEL, YesNo, YesNoCancel, Warning, Alert, Error, Information }
}

namespace MimeRia.Infrastructure.Interface.Services
{
    public partial interface IiLevelMessageBoxService
    {
        /// <summary>
        /// The ShowDialog overloads take message text, and the ShowDialogForMessageId overloads
        /// take an id with an optional parameter; each family adds the display option and then the
        /// title in the same order.
        /// </summary>
        DialogResult ShowDialog(string message);
        DialogResult ShowDialog(string message, DisplayOption option);
        DialogResult ShowDialog(string message, DisplayOption option, string title);
        DialogResult ShowDialogForMessageId(string messageId);
        DialogResult ShowDialogForMessageId(string messageId, DisplayOption option);
        DialogResult ShowDialogForMessageId(string messageId, DisplayOption option, string title);
        DialogResult ShowDialogForMessageId(string messageId, string parameter);
        DialogResult ShowDialogForMessageId(string messageId, string parameter, DisplayOption option);
        DialogResult ShowDialogForMessageId(string messageId, string parameter, DisplayOption option, string title);
    }

    public interface IExceptionHandlingService
    {
        void HandleException(Exception ex);
    }

    public interface IEventBrokerService
    {
        /// <summary>
        /// Subscribe accepts any Delegate, so the compiler does not check a handler's signature
        /// against the args that Fire passes.
        /// </summary>
        void Subscribe(string topic, Delegate handler);
        void Fire(string topic, object args);
    }

    public interface IiLevelRegisterService
    {
        void RegisterAllServices(string moduleName);
    }

    public interface IiLevelLoginService
    {
        bool Login();
    }

    public interface IiLevelAuthorizationService
    {
        bool IsOperationAuthorized(string operation);
        bool HasBasicPermission();
    }

    public interface IiLevelProgressFormService
    {
        /// <summary>
        /// The returned Guid identifies the screen, and CloseLoadingScreen must be given that same
        /// Guid; the root work item keeps one in LoadingGuid.
        /// </summary>
        Guid LaunchLoadingScreen();
        void CloseLoadingScreen(Guid loadingGuid);
    }

    public partial interface IiLevelValidationService
    {
        bool Validate(string value, string validationId, string fieldName);
    }

    public partial interface IiLevelShellService
    {
        void BuildAllMenus(string moduleName);
        void BuildToolBar(string moduleName);
        void ShowMenu(string moduleName);
        void ShowToolBar(string moduleName);
        /// <summary>
        /// These methods take params arrays, so a caller may pass several names, an array, or no
        /// names at all.
        /// </summary>
        void EnableMenusItems(params string[] names);
        void DisableMenusItems(params string[] names);
        void EnableToolbarItems(params string[] names);
        void DisableToolbarItems(params string[] names);
        void EnableUIElementsForCommandNames(params string[] commandNames);
        void DisableUIElementsForCommandNames(params string[] commandNames);
        /// <summary>
        /// The add, remove, enable and disable context-menu methods act on a
        /// System.Windows.Forms.ContextMenu instance, such as one returned here.
        /// </summary>
        System.Windows.Forms.ContextMenu BuildContextMenu(string contextMenuName);
        void AddMenuItemToContextMenu(System.Windows.Forms.ContextMenu menu, string parentName, string name, string text, string commandName);
        void RemoveContextMenuItem(System.Windows.Forms.ContextMenu menu, string name);
        void EnableContextMenus(System.Windows.Forms.ContextMenu menu, params string[] names);
        void DisableContextMenus(System.Windows.Forms.ContextMenu menu, params string[] names);
        void AddGroupToExplorerBarWorkspace(string groupName, string smartPartName, string commandName);
        /// <summary>
        /// Same as the overload above, plus the name of a work item.
        /// </summary>
        void AddGroupToExplorerBarWorkspace(string groupName, string smartPartName, string commandName, string workItemName);
        string ActiveGroupText { get; }
        void ShowStatus(string status);
    }
}

namespace MimeRia.Infrastructure.Interface
{
    /// <summary>The login dialog that the login service asks.</summary>
    public interface IiLevelLoginView
    {
        string UserID { get; }
        string Password { get; }
        string DBServerName { get; }
        bool RememberPasswordCheckBox { get; }
        /// <summary>
        /// Returns a bool rather than a DialogResult, while ShowMessage returns the DialogResult of
        /// the message box.
        /// </summary>
        bool ShowLoginWindow();
        DialogResult ShowMessage(string message, string title);
    }

    /// <summary>Event arguments carrying one value.</summary>
    public class EventArgs<T> : EventArgs
    {
        /// <summary>
        /// Data has only a getter, so its value is fixed once the constructor assigns it.
        /// </summary>
        public EventArgs(T data) { Data = data; }
        public T Data { get; }
    }

    /// <summary>The root work item service: the program's services, found through the work item chain.</summary>
    public partial class bribeLioWorkItem : WorkItem
    {
        /// <summary>
        /// Each property calls Services.Get on every read, and nothing is cached, so the result is
        /// whatever service is registered at the time of the call.
        /// </summary>
        public IiLevelShellService ShellService { get { return Services.Get<IiLevelShellService>(); } }
        public IiLevelMessageBoxService MessageBoxService { get { return Services.Get<IiLevelMessageBoxService>(); } }
        public IExceptionHandlingService ExceptionService { get { return Services.Get<IExceptionHandlingService>(); } }
        public IEventBrokerService EventBrokerService { get { return Services.Get<IEventBrokerService>(); } }
        public IiLevelConfigService ConfigService { get { return Services.Get<IiLevelConfigService>(); } }
        public RenvoRaConfigService CutConfigService { get { return Services.Get<RenvoRaConfigService>(); } }
        public IiLevelRegisterService RegisterService { get { return Services.Get<IiLevelRegisterService>(); } }
        public IiLevelAuthorizationService AuthZService { get { return Services.Get<IiLevelAuthorizationService>(); } }
        public IiLevelProgressFormService ProgressFormService { get { return Services.Get<IiLevelProgressFormService>(); } }
        public IiLevelValidationService ValidationService { get { return Services.Get<IiLevelValidationService>(); } }

        /// <summary>The loading screen shown from login until the main window appears.</summary>
        public Guid LoadingGuid { get; set; }
    }

    /// <summary>Runs a module: its Run adds the module's services, menus and views.</summary>
    public abstract class WorkItemController
    {
        /// <summary>
        /// Filled in when the controller is built through a work item; a controller created with
        /// new leaves it null, and ShellService would then throw.
        /// </summary>
        [ServiceDependency]
        public bribeLioWorkItem WorkItem { get; set; }

        public IiLevelShellService ShellService { get { return WorkItem.ShellService; } }

        /// <summary>
        /// Empty by default, so a controller that does not override it adds nothing.
        /// </summary>
        public virtual void Run() { }
    }
}
