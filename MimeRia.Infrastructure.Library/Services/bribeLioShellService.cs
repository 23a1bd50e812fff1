/*
 * Turns the config's UI elements, context menus and explorer-bar groups into CAB extension-site
 * items, WinForms context menus and left-workspace smart parts. Each item the Build path creates
 * is recorded with its element in built, and context items that fire a command go into
 * contextItems. The show and enable methods and SetCommands act on built items, and SetCommands
 * also on contextItems, so they reach only what has already been built. topMostGroup and
 * statusLabel carry state across calls.
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;
using Infragistics.Win.UltraWinExplorerBar;
using Microsoft.Practices.CompositeUI;
using Microsoft.Practices.CompositeUI.SmartParts;
using Microsoft.Practices.ObjectBuilder;
using MimeRia.Infrastructure.Interface;
using MimeRia.Infrastructure.Interface.Constants;
using MimeRia.Infrastructure.Interface.Services;
using ContextMenuSetting = MimeRia.Infrastructure.Interface.ContextMenu;

namespace MimeRia.Infrastructure.Library.Services
{
    /// <summary>
    /// Builds the shell's UI from bribeLioConfigSettings.xml. UIElements of a module (UIElementType
    /// Menu or ToolBar) go to their Site (default MainMenu / MainToolbar) in file order; Register="true"
    /// makes an element a site, named by its Key (else its Name), that later elements can name;
    /// CommandName wires the element to that command. An element with AlwaysShow="false" is shown
    /// only while its module is shown (ShowMenu, ShowToolBar, or selecting the explorer-bar group of
    /// the module's name). ContextMenus entries with a GroupName make the context menu of that name,
    /// nested by ParentMenuId.
    /// </summary>
    public partial class bribeLioShellService : IiLevelShellService
    {
        /// <summary>
        /// Pairs a created item with its element so later calls can match it by type, name, module
        /// and command.
        /// </summary>
        private class Built
        {
            public UIElement Element;
            public ToolStripItem Item;
        }

        private readonly WorkItem rootWorkItem;
        private readonly IiLevelConfigService configService;
        private readonly List<Built> built = new List<Built>();
        private readonly List<MenuItem> contextItems = new List<MenuItem>();
        /// <summary>
        /// Smart part of the TopMost group; once set, each group added later re-activates it.
        /// </summary>
        private object topMostGroup;
        /// <summary>
        /// Created on the first ShowStatus and reused after.
        /// </summary>
        private ToolStripStatusLabel statusLabel;

        [InjectionConstructor]
        public bribeLioShellService([ServiceDependency] WorkItem rootWorkItem, [ServiceDependency] IiLevelConfigService configService)
        {
            this.rootWorkItem = rootWorkItem;
            this.configService = configService;
        }

        public void BuildAllMenus(string moduleName) { Build(moduleName, bribeLioConstants.Menu, UIExtensionSiteNames.MainMenu); }
        public void BuildToolBar(string moduleName) { Build(moduleName, bribeLioConstants.ToolBar, UIExtensionSiteNames.MainToolbar); }
        public void ShowMenu(string moduleName) { Show(moduleName, bribeLioConstants.Menu); }
        public void ShowToolBar(string moduleName) { Show(moduleName, bribeLioConstants.ToolBar); }

        /// <summary>
        /// Sites are looked up as each element is built, and a registered site exists only once its
        /// element is built, so a Register element must come before the elements that name it as
        /// Site.
        /// </summary>
        private void Build(string moduleName, string type, string defaultSite)
        {
            foreach (UIElement element in configService.GetConfig().ShellSettings.UIElements)
            {
                if (element.ModuleName != moduleName || !Is(element.UIElementType, type))
                    continue;
                UIExtensionSite site = rootWorkItem.UIExtensionSites[string.IsNullOrEmpty(element.Site) ? defaultSite : element.Site];
                // The separator is added to the site before the item and recorded in built with
                // the same element, so it follows that element's AlwaysShow and Visible rules.
                if (element.AddSeperator)
                    Add(site, element, new ToolStripSeparator());
                // In a menu every element is a menu item; on a tool bar a drop-down or registered
                // element becomes a drop-down button and any other a plain button.
                ToolStripItem item = type == bribeLioConstants.Menu ? new ToolStripMenuItem(element.Text)
                    : element.IsDropDown || Is(element.Register, "true") ? (ToolStripItem)new ToolStripDropDownButton(element.Text) : new ToolStripButton(element.Text);
                item.Name = element.Name;
                item.ToolTipText = element.TooltipText;
                Add(site, element, item);
                // An element with Key FileSite registers the site "FileSite"; with Key empty its
                // Name is used.
                if (Is(element.Register, "true"))
                    rootWorkItem.UIExtensionSites.RegisterSite(string.IsNullOrEmpty(element.Key) ? element.Name : element.Key, item);
                if (!string.IsNullOrEmpty(element.CommandName))
                    rootWorkItem.Commands[element.CommandName].AddInvoker(item, "Click");
                // Only an explicit "false" disables; a missing value leaves the item enabled.
                if (Is(element.Enabled, "false"))
                    item.Enabled = false;
            }
        }

        private void Add(UIExtensionSite site, UIElement element, ToolStripItem item)
        {
            // Hidden at build time when Visible or AlwaysShow is "false" in any case; a
            // module-only item stays hidden until Show names its module.
            item.Available = !Is(element.Visible, "false") && !Is(element.AlwaysShow, "false");
            site.Add(item);
            built.Add(new Built { Element = element, Item = item });
        }

        /// <summary>
        /// Only AlwaysShow "false" items of the type change: they become available for moduleName
        /// unless Visible is "false", and are hidden for every other module, so showing one module
        /// hides the others' items.
        /// </summary>
        private void Show(string moduleName, string type)
        {
            foreach (Built b in built)
                if (Is(b.Element.UIElementType, type) && Is(b.Element.AlwaysShow, "false"))
                {
                    b.Item.Available = b.Element.ModuleName == moduleName && !Is(b.Element.Visible, "false");
                    b.Item.Owner.PerformLayout();
                }
        }

        public void EnableMenusItems(params string[] names) { SetEnabled(bribeLioConstants.Menu, names, true); }
        public void DisableMenusItems(params string[] names) { SetEnabled(bribeLioConstants.Menu, names, false); }
        public void EnableToolbarItems(params string[] names) { SetEnabled(bribeLioConstants.ToolBar, names, true); }
        public void DisableToolbarItems(params string[] names) { SetEnabled(bribeLioConstants.ToolBar, names, false); }

        /// <summary>
        /// Items of the type are matched by element Name, case-sensitively; separators are skipped.
        /// Disabling leaves the command's status alone, so other invokers of that command keep
        /// their state.
        /// </summary>
        private void SetEnabled(string type, string[] names, bool enabled)
        {
            foreach (Built b in built)
                if (Is(b.Element.UIElementType, type) && Array.IndexOf(names, b.Element.Name) >= 0 && !(b.Item is ToolStripSeparator))
                {
                    // An enabled element fires its command, so the command is enabled with it.
                    if (enabled && !string.IsNullOrEmpty(b.Element.CommandName))
                        rootWorkItem.Commands[b.Element.CommandName].Status = Microsoft.Practices.CompositeUI.Commands.CommandStatus.Enabled;
                    b.Item.Enabled = enabled;
                }
        }

        public void EnableUIElementsForCommandNames(params string[] commandNames) { SetCommands(commandNames, true); }
        public void DisableUIElementsForCommandNames(params string[] commandNames) { SetCommands(commandNames, false); }

        /// <summary>Sets the commands' status and the menus, tool bar items and context-menu items that invoke them.</summary>
        private void SetCommands(string[] commandNames, bool enabled)
        {
            // Each command's status is set first; then the built items and context items tied to
            // those commands take the same state.
            foreach (string name in commandNames)
                rootWorkItem.Commands[name].Status = enabled ? Microsoft.Practices.CompositeUI.Commands.CommandStatus.Enabled : Microsoft.Practices.CompositeUI.Commands.CommandStatus.Disabled;
            foreach (Built b in built)
                if (Array.IndexOf(commandNames, b.Element.CommandName) >= 0)
                    b.Item.Enabled = enabled;
            // Matched by the command name kept in Tag; items removed by RemoveContextMenuItem are
            // no longer here.
            foreach (MenuItem item in contextItems)
                if (Array.IndexOf(commandNames, item.Tag as string) >= 0)
                    item.Enabled = enabled;
        }

        public System.Windows.Forms.ContextMenu BuildContextMenu(string contextMenuName)
        {
            System.Windows.Forms.ContextMenu menu = new System.Windows.Forms.ContextMenu();
            // Entries are added in file order, so a parent entry must come before its children; a
            // child whose parent is not there yet goes to the top level.
            foreach (ContextMenuSetting setting in configService.GetConfig().ContextMenus)
                if (setting.GroupName == contextMenuName)
                    AddMenuItemToContextMenu(menu, setting.ParentMenuId, setting.Name, setting.Text, setting.CommandName);
            return menu;
        }

        /// <summary>Adds an item under the item named parentName (at the top when there is none) that fires commandName.</summary>
        public void AddMenuItemToContextMenu(System.Windows.Forms.ContextMenu menu, string parentName, string name, string text, string commandName)
        {
            MenuItem item = new MenuItem(text);
            item.Name = name;
            if (!string.IsNullOrEmpty(commandName))
            {
                item.Tag = commandName;
                rootWorkItem.Commands[commandName].AddInvoker(item, "Click");
                contextItems.Add(item);
            }
            // When several items share parentName, the first in depth-first order gets the child;
            // a null or empty parentName finds nothing, so the item goes at the top.
            List<MenuItem> parents = Find(menu.MenuItems, parentName);
            (parents.Count > 0 ? parents[0].MenuItems : menu.MenuItems).Add(item);
        }

        public void RemoveContextMenuItem(System.Windows.Forms.ContextMenu menu, string name)
        {
            // Every item of that name at any depth is removed from its own parent and no longer
            // follows command enabling.
            foreach (MenuItem item in Find(menu.MenuItems, name))
            {
                item.Parent.MenuItems.Remove(item);
                contextItems.Remove(item);
            }
        }

        public void EnableContextMenus(System.Windows.Forms.ContextMenu menu, params string[] names) { SetEnabled(menu, names, true); }
        public void DisableContextMenus(System.Windows.Forms.ContextMenu menu, params string[] names) { SetEnabled(menu, names, false); }

        private void SetEnabled(System.Windows.Forms.ContextMenu menu, string[] names, bool enabled)
        {
            if (menu != null)
                foreach (string name in names)
                    foreach (MenuItem item in Find(menu.MenuItems, name))
                        item.Enabled = enabled;
        }

        /// <summary>
        /// Depth-first, each item before its children; a null or empty name returns an empty list.
        /// </summary>
        private static List<MenuItem> Find(Menu.MenuItemCollection items, string name)
        {
            List<MenuItem> found = new List<MenuItem>();
            if (!string.IsNullOrEmpty(name))
                foreach (MenuItem item in items)
                {
                    if (item.Name == name)
                        found.Add(item);
                    found.AddRange(Find(item.MenuItems, name));
                }
            return found;
        }

        public void AddGroupToExplorerBarWorkspace(string groupName, string smartPartName, string commandName)
        {
            AddGroupToExplorerBarWorkspace(groupName, smartPartName, commandName, null);
        }

        /// <summary>
        /// Shows the smart part (of the named work item, else of any) as the explorer-bar group of that
        /// name, titled from the config; selecting the group shows its module's menus and tool bar and
        /// fires commandName. The group with TopMost="true" stays selected.
        /// </summary>
        public void AddGroupToExplorerBarWorkspace(string groupName, string smartPartName, string commandName, string workItemName)
        {
            // If several groups share the name the last in the file wins; with none, groupName is
            // the title and the group is not TopMost.
            Group group = null;
            foreach (Group g in configService.GetConfig().ShellSettings.ExplorerBarGroups)
                if (g.Name == groupName)
                    group = g;
            // A named work item is searched under the root, then under the bribeLioWorkItem
            // service; the smart part likewise falls back to a search under bribeLioWorkItem.
            WorkItem workItem = workItemName == null ? rootWorkItem : bribeLioRegisterService.FindWorkItem(rootWorkItem, workItemName) ?? bribeLioRegisterService.FindWorkItem(rootWorkItem.Services.Get<bribeLioWorkItem>(), workItemName);
            object smartPart = FindSmartPart(workItem, smartPartName) ?? FindSmartPart(rootWorkItem.Services.Get<bribeLioWorkItem>(), smartPartName);
            IWorkspace workspace = rootWorkItem.Workspaces[WorkspaceNames.LeftWorkspace];
            // Shown before the handler is added: adding a group fires no command, selecting it later does.
            workspace.Show(smartPart, new SmartPartInfo(group == null || group.Title == null ? groupName : group.Title, ""));
            // Each call adds its own handler, and each handler reacts only to its own smart part;
            // the group name also serves as the module name for ShowMenu and ShowToolBar.
            workspace.SmartPartActivated += delegate(object sender, WorkspaceEventArgs e)
            {
                if (e.SmartPart != smartPart)
                    return;
                ShowMenu(groupName);
                ShowToolBar(groupName);
                rootWorkItem.Commands[commandName].Execute();
            };
            // Each group added after the TopMost one re-activates it, so the new group does not
            // stay selected.
            if (group != null && Is(group.TopMost, "true"))
                topMostGroup = smartPart;
            else if (topMostGroup != null)
                workspace.Activate(topMostGroup);
        }

        /// <summary>
        /// Checks the work item's own smart parts before descending into its children, depth-first,
        /// and returns the first match.
        /// </summary>
        private static object FindSmartPart(WorkItem workItem, string name)
        {
            object found = workItem.SmartParts.Get(name);
            if (found == null)
                foreach (var child in workItem.WorkItems)
                    if ((found = FindSmartPart(child.Value, name)) != null)
                        break;
            return found;
        }

        /// <summary>The title of the selected explorer-bar group.</summary>
        public string ActiveGroupText
        {
            get
            {
                // Empty when the left workspace is not an UltraExplorerBar or no group is
                // selected.
                UltraExplorerBar bar = rootWorkItem.Workspaces[WorkspaceNames.LeftWorkspace] as UltraExplorerBar;
                return bar == null || bar.SelectedGroup == null ? string.Empty : bar.SelectedGroup.Text;
            }
        }

        /// <summary>Shows the text in a label of the main status bar.</summary>
        public void ShowStatus(string status)
        {
            if (statusLabel == null)
                statusLabel = rootWorkItem.UIExtensionSites[UIExtensionSiteNames.MainStatus].Add(new ToolStripStatusLabel());
            statusLabel.Text = status;
        }

        /// <summary>
        /// Case-insensitive; a null value matches no literal, so a missing attribute is never
        /// "true" or "false".
        /// </summary>
        private static bool Is(string value, string expected)
        {
            return string.Equals(value, expected, StringComparison.OrdinalIgnoreCase);
        }
    }
}
