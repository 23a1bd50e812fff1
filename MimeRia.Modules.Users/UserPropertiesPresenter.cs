/*
 * Presenter that sits between the user properties view and the user management service. It holds
 * the user being edited, loads, saves and deletes users through the service, and announces changes
 * on the event broker. Saving and deleting, single or bulk, raise UserAltered after the service
 * call, whatever the call returned. Group assignment takes two steps. OnAddGroupToUser puts the
 * groups the user lacks on the UserManagerWorkItem and shows the add-group dialog. Then
 * SaveNewGroupUserAssignments, called after the view has added the chosen groups to the user,
 * merges permissions per group and raises UserPermissionsAltered.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.Windows.Forms;
using Microsoft.Practices.CompositeUI;
using Microsoft.Practices.CompositeUI.EventBroker;
using Microsoft.Practices.CompositeUI.Utility;
using Microsoft.Practices.CompositeUI.SmartParts;
using Microsoft.Practices.ObjectBuilder;

using MimeRia.Infrastructure;
using MimeRia.Infrastructure.Interface;
using MimeRia.Infrastructure.Interface.BusinessEntities;
using MimeRia.Infrastructure.Interface.ProductServices;
using MimeRia.Infrastructure.Interface.ReferenceData;
using MimeRia.Infrastructure.Interface.ReferenceData.BusinessEntities;
using MimeRia.Infrastructure.Interface.ReferenceData.ProductServices;
using MimeRia.Infrastructure.Library;
using MimeRia.Infrastructure.Library.Security;
using MimeRia.Infrastructure.Library.Logging;
using MimeRia.Infrastructure.Library.Exceptions;
using MimeRia.Infrastructure.Library.Base;
using MimeRia.Infrastructure.Library.UI;
using MimeRia.Infrastructure.Library.ReferenceData;
using MimeRia.Infrastructure.Library.ReferenceData.Services;
using MimeRia.Infrastructure.Library.ReferenceData.UIServices;
using MimeRia.Infrastructure.Library.ModuleLoader;

using MimeRia.Infrastructure.Capabilities.StatusService;
using MimeRia.Infrastructure.Capabilities.ErrorHandler;
using MimeRia.Infrastructure.Capabilities.MessageBox;
using MimeRia.Infrastructure.Capabilities.SecurityDispatcher;
using MimeRia.Infrastructure.Capabilities.ToolbarProvider;
using MimeRia.Infrastructure.Capabilities.WorkSurfaceRegistration;
using MimeRia.Infrastructure.Capabilities.ValidationDispatcher;
using MimeRia.Infrastructure.Capabilities.ReferenceDataDispatcher;
using MimeRia.Infrastructure.Capabilities.ReferenceDataNotification;
using MimeRia.Infrastructure.Capabilities.ContextBasedFramework;
using MimeRia.Infrastructure.Capabilities.ContextBasedFramework.Entities;

using MimeRia.Modules.Users.Entities;
using MimeRia.Modules.Users.Services;
using MimeRia.Modules.Users.Views;
using MimeRia.Modules.Users.ReferenceData;

namespace MimeRia.Modules.Users {
	/// <summary>
	/// Presenter for the user properties view
	/// </summary>
	public class UserPropertiesPresenter : bribeLioPresenterBase<IUserProperties> 
	{
		public UserPropertiesPresenter() {
		}

		public override void OnViewReady() {
			base.OnViewReady();
		}

		public void OnCloseView() {
			CloseView();
		}

		/// <summary>
		/// User entity
		/// </summary>
		public User User {
			get { return user; }
			set { user = value; }
		}

		/// <summary>
		/// reference to the workitem
		/// </summary>
		public UserManagerWorkItem UserManagerWorkItem {
			get {
				// Looked up by name among the work item's child work items on every read, so it
				// returns whatever instance is registered under that key at the time.
				return bribeLioWorkItem.WorkItems.Get<UserManagerWorkItem>("UserManagerWorkItem");
			}
		}

		/// <summary>
		/// Gets the user management service
		/// </summary>
		[ServiceDependency]
		public UserManagerService UserService {
			get { return userService; }
			set { userService = value; }
		}

		/// <summary>
		/// Sets a new Password
		/// </summary>
		public void SetNewPassword(string newPassword, string userName) {
			// Does nothing when either argument is null or empty. Otherwise it reloads the user by
			// name, which also replaces the presenter's current user, sets name and password, and
			// saves. No UserAltered event is raised here, unlike in SaveUser.
			if (!string.IsNullOrEmpty(newPassword) && !string.IsNullOrEmpty(userName)) {
				User user = this.GetUser(userName);
				user.UserName = userName;
				user.PassWord = newPassword;
				userService.SaveUser(user);
			}
		}

		/// <summary>
		/// Published with work item scope, so only subscribers in the same work item receive it.
		/// SaveNewGroupUserAssignments raises it.
		/// </summary>
		[EventPublication("topic://bribeLioEventBroker/UserPermissionsAltered", PublicationScope.WorkItem)]
		public event EventHandler<System.EventArgs> UserPermissionsAltered;

		[EventPublication("topic://bribeLioEventBroker/UserAltered", PublicationScope.WorkItem)]
		public event EventHandler UserAltered;

		/// <summary>
		/// Raises the user altered event
		/// </summary>
		private void RaiseUserAlteredEvent() {
			if (UserAltered != null) {
				UserAltered(this, EventArgs.Empty);
			}
		}

		/// <summary>
		/// Saves an user
		/// </summary>
		public bool SaveUser() {
			// The event is raised even when the service reports failure, so subscribers cannot
			// assume the save succeeded.
			bool success = userService.SaveUser(user);
			this.RaiseUserAlteredEvent();
			return success;
		}

		/// <summary>
		/// Gets an user
		/// </summary>
		public User GetUser(string userId) {
			// Replaces the presenter's current user with the loaded one, so later saves and group
			// merges act on it.
			user = userService.GetUser(userId);
			return user;
		}

		/// <summary>
		/// Deletes an user
		/// </summary>
		public bool DeleteUser(string userId) {
			bool success = userService.DeleteUser(userId);
			this.RaiseUserAlteredEvent();
			return success;
		}

		/// <summary>
		/// Deletes bulk users
		/// </summary>
		public bool DeleteUsers(ArrayList userIds) {
			// One UserAltered event is raised for the whole batch, not one per user.
			bool success = userService.DeleteUsers(userIds);
			this.RaiseUserAlteredEvent();
			return success;
		}
		
		#region Event Methods

		/// <summary>
		/// Shows the dialog for adding the groups the user does not belong to yet
		/// </summary>
		public void OnAddGroupToUser(object sender, EventArgs eventArgs) {
			//Get the group List
			PermissionGroupCollection groupList = userService.GetPermissionGroupCollection();

			// Falls back to the user held by the work item when none has been set here.
			if (User == null) {
				User = UserManagerWorkItem.User;
			}
			

			//remove the existing groups from the entire group collection
			if (this.User.PermissionGroups != null) {
				// Removes each of the user's groups from the full list by group ID. For example,
				// with groups 1, 2 and 3 and the user in group 2, groups 1 and 3 remain as
				// candidates.
				foreach (PermissionGroup group in this.User.PermissionGroups) {
					groupList.Remove(group.PermissionGroupID);
				}
			} else {
				// Gives the user an empty collection so later code that enumerates or adds to the
				// user's groups finds a list.
				this.User.PermissionGroups = new PermissionGroupCollection();
			}


			// The view's OnUserGroupsAltered reads this collection back from the work item.
			UserManagerWorkItem.GroupCollection = groupList; //Get the collection in the work item

			List<FrmAddGroupToUser> frmAddGroupToUser = (List<FrmAddGroupToUser>)UserManagerWorkItem.SmartParts.FindByType<FrmAddGroupToUser>();

			// Shows the first add-group dialog registered in the work item.
			frmAddGroupToUser[0].ShowDialog();
			
		}

		internal void SaveNewGroupUserAssignments() {
			// Merges permissions for every group the user now has, including earlier ones, then
			// raises the event once.
			foreach (PermissionGroup grp in this.user.PermissionGroups) {
				UserManagerWorkItem.mergePermissions(grp, this.user);
			}
			OnUserPermissionsAltered(EventArgs.Empty);
		}
		protected virtual void OnUserPermissionsAltered(EventArgs eventArgs) {
			if (UserPermissionsAltered != null)
				UserPermissionsAltered(this, eventArgs);
		}

		#endregion

		#region Private Members ----------------------------------------------------------------------------

		private User user;
		private UserManagerService userService;

		#endregion
	}
}
