/*
 * Shows or hides context menu items according to the config's context menu settings for a group.
 * Looks up a product's unit size. Exposes the selected job node's fields through its PsjData.
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;
using MimeRia.Infrastructure.PersistenceManager.ConfigManager;
using ContextMenuSetting = MimeRia.Infrastructure.Interface.ContextMenu;

namespace MimeRia.Infrastructure.Library.Services
{
    public partial class bribeLioShellService
    {
        public void EnableContextMenus(string groupName, string visibleGroup)
        {
            List<Menu> menus = new List<Menu>();
            // Climbs from each item to its top menu, so each root menu is searched once, however
            // many items it holds.
            foreach (MenuItem item in contextItems)
            {
                Menu menu = item.Parent;
                while (menu is MenuItem) menu = ((MenuItem)menu).Parent;
                if (menu != null && !menus.Contains(menu)) menus.Add(menu);
            }
            foreach (ContextMenuSetting setting in configService.GetConfig().ContextMenus)
                if (setting.GroupName == groupName)
                {
                    // An item is shown if its VisibleGroups is blank or lists the group exactly;
                    // the list is split on commas and not trimmed. ProjectGrouping is also shown
                    // where the list contains "Group", and Root where it contains "Stellar", as
                    // substrings.
                    bool visible = string.IsNullOrEmpty(setting.VisibleGroups) || Array.IndexOf(setting.VisibleGroups.Split(','), visibleGroup) >= 0
                        || (visibleGroup == "ProjectGrouping" && setting.VisibleGroups.Contains("Group")) || (visibleGroup == "Root" && setting.VisibleGroups.Contains("Stellar"));
                    foreach (Menu menu in menus)
                        foreach (MenuItem item in Find(menu.MenuItems, setting.Name))
                            item.Visible = visible;
                }
        }
    }

    public partial class bribeLioCutConfigService
    {
        public int GetUnitSize(string productId)
        {
            // Uses a new manager on each call rather than the service's cached one.
            return new ConfigPersistenceManager().GetProductUnitSize(productId);
        }
    }
}

namespace MimeRia.Infrastructure.Library
{
    public partial class JobNodeDataArgs
    {
        /// <summary>
        /// Each property reads through PsjData and throws if PsjData is null.
        /// </summary>
        public int UID { get { return PsjData.UID; } }
        public string description { get { return PsjData.Description; } }
        public MimeRia.Infrastructure.Interface.BusinessEntities.PSJNodeType nodeType { get { return PsjData.NodeType; } }
        public int PrimaryKey { get { return PsjData.PrimaryKey; } }
    }
}
