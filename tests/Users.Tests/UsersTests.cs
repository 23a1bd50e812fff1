/*
 * Checks the Users module through its own presenters, forms and dialogs against the test database.
 * Boxes replaces the message box service, answering OK and recording what each box would show. The
 * first constructor builds one static root WorkItem with the shell's services and menus, loads the
 * module and runs the User Manager command once, closing its dialog, so that UserManagerWorkItem
 * and its smart parts exist. Every test then takes that work item and its two presenters, and
 * clears the box log. NewUser and NewGroup save through the presenters' steps, LogsIn checks
 * credentials with the security manager, and CloseDialogs acts inside a modal dialog before
 * closing it.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.Data;
using System.Linq;
using System.Reflection;
using System.Threading;
using System.Windows.Forms;
using Microsoft.Practices.CompositeUI;
using Microsoft.Practices.CompositeUI.Commands;
using Microsoft.Practices.CompositeUI.Menus;
using Microsoft.Practices.CompositeUI.UIElements;
using Microsoft.Practices.CompositeUI.WinForms;
using MimeRia.Infrastructure.Interface;
using MimeRia.Infrastructure.Interface.BusinessEntities;
using MimeRia.Infrastructure.Interface.Constants;
using MimeRia.Infrastructure.Interface.Services;
using MimeRia.Infrastructure.Library.Services;
using MimeRia.Infrastructure.Module.Services;
using MimeRia.Modules.Users;
using MimeRia.Modules.Users.Views;
using Xunit;

namespace Users.Tests
{
    /// <summary>Answers every box with OK and keeps what it was asked to show.</summary>
    class Boxes : IiLevelMessageBoxService
    {
        /// <summary>
        /// The message text or message id of each box, in the order shown. Options, titles and
        /// parameters are not kept.
        /// </summary>
        public readonly List<string> Shown = new List<string>();
        /// <summary>
        /// Every overload ends here and answers OK, so confirmations such as delete always go
        /// ahead.
        /// </summary>
        DialogResult Show(string text) { Shown.Add(text); return DialogResult.OK; }
        public DialogResult ShowDialog(string message) => Show(message);
        public DialogResult ShowDialog(string message, DisplayOption option) => Show(message);
        public DialogResult ShowDialog(string message, DisplayOption option, string title) => Show(message);
        public DialogResult ShowDialogForMessageId(string messageId) => Show(messageId);
        public DialogResult ShowDialogForMessageId(string messageId, DisplayOption option) => Show(messageId);
        public DialogResult ShowDialogForMessageId(string messageId, DisplayOption option, string title) => Show(messageId);
        public DialogResult ShowDialogForMessageId(string messageId, string parameter) => Show(messageId);
        public DialogResult ShowDialogForMessageId(string messageId, string parameter, DisplayOption option) => Show(messageId);
        public DialogResult ShowDialogForMessageId(string messageId, string parameter, DisplayOption option, string title) => Show(messageId);
        public DialogResult ShowDialogForMessageId(string messageId, string p1, string p2, DisplayOption option, string title) => Show(messageId);
    }

    [Collection("db")]
    public class UsersTests
    {
        /// <summary>
        /// Static, so the root and its module are built once and reused by the new instance xUnit
        /// makes for each test.
        /// </summary>
        static WorkItem root;
        static Boxes boxes;
        readonly UserManagerWorkItem work;
        readonly UserPropertiesPresenter users;
        readonly GroupPropertiesPresenter groups;

        public UsersTests()
        {
            // Set on every construction, because the current principal belongs to the thread the
            // test runs on.
            Thread.CurrentPrincipal = new bribeLioPrincipal(new bribeLioIdentity("1|1") { UserID = 1 });
            // Only the first construction builds the root.
            if (root == null)
            {
                // The root work item with the shell's services and menus, then the module loaded as the module loader does.
                root = new WorkItem();
                var adapters = new CommandAdapterMapService();
                adapters.Register(typeof(ToolStripItem), typeof(ToolStripItemCommandAdapter));
                root.Services.Add<ICommandAdapterMapService>(adapters);
                var sites = new UIElementAdapterFactoryCatalog();
                sites.RegisterFactory(new ToolStripUIAdapterFactory());
                root.Services.Add<IUIElementAdapterFactoryCatalog>(sites);
                root.UIExtensionSites.RegisterSite("MainMenu", new MenuStrip());
                root.Services.AddNew<bribeLioConfigService, IiLevelConfigService>();
                root.Services.Add<IiLevelMessageBoxService>(boxes = new Boxes());
                root.Services.AddNew<bribeLioValidationService, IiLevelValidationService>();
                root.Services.AddNew<bribeLioWorkItem, bribeLioWorkItem>();
                root.Services.AddNew<bribeLioRegisterService, IiLevelRegisterService>();
                // Builds the shell's menus into the MainMenu site registered above.
                root.Services.AddNew<bribeLioShellService, IiLevelShellService>().BuildAllMenus("Shell");
                ((ModuleInit)root.Items.AddNew(typeof(MimeRia.Modules.Users.Module), null)).Load();
                // Armed before the command, because the command opens the User Manager modally;
                // the timer closes it so Execute returns.
                CloseDialogs(f => { });
                root.Commands[CommandNames.UserManager].Execute();
            }
            // These smart parts exist only after the command has run once.
            work = root.Services.Get<bribeLioWorkItem>().WorkItems.Get<UserManagerWorkItem>("UserManagerWorkItem");
            users = work.SmartParts.FindByType<FrmUserProperties>()[0].Presenter;
            groups = work.SmartParts.FindByType<FrmGroupProperties>()[0].Presenter;
            // Each test sees only the boxes it caused itself.
            boxes.Shown.Clear();
        }

        /// <summary>Runs the check on the next modal dialog shown, then closes it.</summary>
        static void CloseDialogs(Action<Form> check)
        {
            var timer = new System.Windows.Forms.Timer { Interval = 100 };
            timer.Tick += (s, e) =>
            {
                // The first tick that finds modal forms disposes the timer, so later dialogs are
                // not touched; every modal form open at that tick is checked and closed.
                foreach (Form f in Application.OpenForms.Cast<Form>().Where(f => f.Modal).ToArray())
                {
                    timer.Dispose();
                    check(f);
                    f.Close();
                }
            };
            // Must be called before the call that shows the dialog, since that call blocks until
            // the dialog closes.
            timer.Start();
        }

        /// <summary>Calls the presenter's internal step that its dialog calls.</summary>
        static void Internal(object presenter, string step) => presenter.GetType().GetMethod(step, BindingFlags.Instance | BindingFlags.NonPublic).Invoke(presenter, null);

        /// <summary>
        /// Fills a blank user from GetUser(""), attaches the groups, runs the dialog's assignment
        /// step and SaveUser, then reads the user back by name to get the stored values.
        /// </summary>
        User NewUser(string name, string password, params PermissionGroup[] memberOf)
        {
            User user = users.UserService.GetUser("");
            user.UserName = name;
            user.PassWord = password;
            user.FirstName = "First";
            user.LastName = name;
            // A city is set so the read-back can show that the contact address was saved.
            user.ContactAddress.City = "Springfield";
            user.PermissionGroups.AddRange(memberOf);
            users.User = user;
            // As the properties dialog holds him while groups are added.
            work.SmartParts.FindByType<FrmUserProperties>()[0].cntrlUserSettingsAndProperties1.User = user;
            // The group assignment step runs before SaveUser, as the dialog runs them.
            Internal(users, "SaveNewGroupUserAssignments");
            Assert.True(users.SaveUser());
            return users.GetUser(name);
        }

        /// <summary>
        /// Builds a group from GetGroupRoles(0) and grants read and create on the one role named
        /// role; Single throws unless exactly one role has that name. The group is saved, its
        /// members are assigned, and it is read back by name.
        /// </summary>
        PermissionGroup NewGroup(string name, string role, params User[] members)
        {
            groups.Group = new PermissionGroup { PermissionGroupName = name, PermissionGroupUsers = new UserCollection() };
            groups.Group.Roles = groups.UserService.GetGroupRoles(0);
            PermissionGroupRole rights = groups.Group.Roles.Single(r => r.RoleName == role);
            rights.CanRead = rights.CanCreate = true;
            groups.Group.PermissionGroupUsers.AddRange(members);
            Internal(groups, "SaveGroup");
            // Members are assigned after SaveGroup, once the group has been saved.
            groups.SaveNewUserGroupAssignments();
            return groups.GetGroup(name);
        }

        /// <summary>
        /// True only when the credentials are valid and the user is active. The policy is fetched
        /// even when the login fails.
        /// </summary>
        static bool LogsIn(string name, string password, out DataTable policy)
        {
            var security = new bribeLioSecurityManager();
            bool valid = security.AuthenticateUser(name, password, out int id, out int session, out bool active);
            policy = security.GetAuthzMap(name);
            return valid && active;
        }

        [Fact]
        public void TheUserManagerCommandListsTheUsersAndKeepsAdministratorFromDelete()
        {
            // A second user, so the grid has a row other than Administrator.
            NewUser("lister", "pw");
            FrmUserManager manager = work.SmartParts.FindByType<FrmUserManager>()[0];
            var userGrid = (CntrlUserDetailsGrid)manager.Controls.Find("cntrlUserDetailsGrid1", true)[0];
            ToolStrip strip = (ToolStrip)manager.Controls.Find("toolStrip1", true)[0];
            List<string> listed = null;
            // Start values that the asserts reject, so the checks fail if the dialog's check never
            // runs.
            bool deleteAdmin = true, deleteOther = false;
            CloseDialogs(f =>
            {
                listed = userGrid.UserGrid.Rows.Cast<Infragistics.Win.UltraWinGrid.UltraGridRow>().Select(r => r.Cells[0].Text).ToList();
                // The strip's fifth item is read first with the row the manager opens on, then
                // again after lister becomes the active row.
                deleteAdmin = strip.Items[4].Enabled;
                userGrid.UserGrid.ActiveRow = userGrid.UserGrid.Rows.FirstOrDefault(r => r.Cells[0].Text == "lister");
                deleteOther = strip.Items[4].Enabled;
            });
            // Blocks until CloseDialogs closes the manager.
            root.Commands[CommandNames.UserManager].Execute();
            Assert.Contains("Administrator", listed);
            Assert.Contains("lister", listed);  
            Assert.False(deleteAdmin);
            Assert.True(deleteOther);
        }

        [Fact]
        public void DeleteRemovesTheActiveUserThatTheConfirmationNamesWhenNoRowIsSelected()
        {
            NewUser("dropped", "pw");
            FrmUserManager manager = work.SmartParts.FindByType<FrmUserManager>()[0];
            var userGrid = (CntrlUserDetailsGrid)manager.Controls.Find("cntrlUserDetailsGrid1", true)[0];
            ToolStrip strip = (ToolStrip)manager.Controls.Find("toolStrip1", true)[0];
            CloseDialogs(f =>
            {
                userGrid.UserGrid.ActiveRow = userGrid.UserGrid.Rows.First(r => r.Cells[0].Text == "dropped");
                // With no row selected, Delete acts on the active row.
                userGrid.UserGrid.Selected.Rows.Clear();
                strip.Items[4].PerformClick();
            });
            root.Commands[CommandNames.UserManager].Execute();
            // The confirmation id was recorded, and Boxes answered it with OK.
            Assert.Contains("MSG_CONFIRMDELETE", boxes.Shown);
            Assert.False(users.UserService.DoesUserExist("dropped"));
        }

        [Fact]
        public void AUserAddedWithAGroupLogsInWithHisPasswordAndTheGroupsPermissions()
        {
            PermissionGroup stock = NewGroup("Stock", "Inventory");
            NewUser("stocker", "s3cret", stock);
            // The user name is not accepted as his password.
            Assert.False(LogsIn("stocker", "stocker", out _));
            Assert.True(LogsIn("stocker", "s3cret", out DataTable policy));
            // Distinct attribute names in the policy: the group's Inventory rights are the only
            // module granted.
            string[] modules = policy.Rows.Cast<DataRow>().Select(r => (string)r["AttributeName"]).Distinct().ToArray();
            Assert.Equal(new[] { "InventoryModule" }, modules);
            User stocker = users.GetUser("stocker");
            Assert.Equal("Springfield", stocker.ContactAddress.City);
            Assert.Equal("Stock", stocker.PermissionGroups.Single().PermissionGroupName);
        }

        [Fact]
        public void ADisabledUserCannotLogIn()
        {
            User user = NewUser("leaver", "pw");
            // The disabled state is saved through the same presenter.
            user.IsActive = false;
            users.User = user;
            users.SaveUser();
            Assert.False(LogsIn("leaver", "pw", out _));
        }

        [Fact]
        public void ADuplicatedUserIsCopyOfTheNameWithHisRightsGroupsAndSettings()
        {
            PermissionGroup crew = NewGroup("Crew", "Tracking");
            User original = NewUser("tracker", "pw", crew);
            User copy = users.GetUser("tracker");
            // Named and given a password as the duplicate dialog does: "CopyOf" + the original
            // name. OrgId links the copy to the original.
            copy.UserName = "CopyOf" + original.UserName;
            copy.PassWord = "CopyOf" + original.UserName;
            copy.OrgId = original.UserID;
            copy.UserID = 0;      // the dialog saves the entity that it fills anew
            users.User = copy;
            users.SaveUser();
            User saved = users.GetUser("CopyOftracker");
            // A new id proves the copy was inserted rather than overwriting the original.
            Assert.NotEqual(original.UserID, saved.UserID);
            Assert.True(saved.Roles.Single(r => r.RoleName == "Tracking").CanCreate);
            Assert.Equal("Crew", saved.PermissionGroups.Single().PermissionGroupName);
            // The copy logs in with its own name as password.
            Assert.True(LogsIn("CopyOftracker", "CopyOftracker", out _));
        }

        [Fact]
        public void AdministratorIsNeverDeletedAndAnotherUserIsDeletedWithHisAssignments()
        {
            NewUser("goner", "pw", NewGroup("Temps", "Cut Optimizer"));
            // False because Administrator is refused, but goner is still deleted.
            Assert.False(users.DeleteUsers(new ArrayList { "Administrator", "goner" }));
            Assert.True(users.UserService.DoesUserExist("Administrator"));
            Assert.False(users.UserService.DoesUserExist("goner"));
            // Deleting goner also removed his membership in Temps.
            Assert.Empty(groups.GetGroup("Temps").PermissionGroupUsers);
        }

        [Fact]
        public void AGroupsPermissionsAreMergedIntoItsMembersAndTheGroupCanBeDuplicatedAndDeleted()
        {
            User member = NewUser("member", "pw");
            // A new user starts without read rights on Job Manager.
            Assert.False(member.Roles.Single(r => r.RoleName == "Job Manager").CanRead);
            NewGroup("Planners", "Job Manager", member);
            UserRole merged = users.GetUser("member").Roles.Single(r => r.RoleName == "Job Manager");
            // The group's read and create rights were merged into its member; delete was not
            // granted.
            Assert.True(merged.CanRead && merged.CanCreate && !merged.CanDelete);

            PermissionGroup copy = groups.GetGroup("Planners");
            copy.PermissionGroupName = "CopyOfPlanners";
            // An id of 0 makes SaveGroup insert a new group, which keeps the copied members.
            copy.PermissionGroupID = 0;
            groups.Group = copy;
            Internal(groups, "SaveGroup");
            Assert.Equal(new[] { "member" }, groups.GetGroup("CopyOfPlanners").PermissionGroupUsers.Select(u => u.UserName));
            Assert.True(groups.DeleteGroups(new ArrayList { "Planners" }));
            // Once the group is deleted, GetGroup returns a group with id 0.
            Assert.Equal(0, groups.GetGroup("Planners").PermissionGroupID);
            // Deleting Planners leaves the copy's membership in place.
            Assert.Equal(1, groups.GetGroup("CopyOfPlanners").PermissionGroupUsers.Count);
        }

        [Fact]
        public void ALoginNameIsRefusedWhenItExistsOrIsLongerThanTwentyCharacters()
        {
            FrmUserProperties form = work.SmartParts.FindByType<FrmUserProperties>()[0];
            // The form's private check is called through reflection while the form is shown
            // modally.
            MethodInfo exists = typeof(FrmUserProperties).GetMethod("DoesUserExist", BindingFlags.Instance | BindingFlags.NonPublic);
            var refused = new List<bool>();
            CloseDialogs(f =>
            {
                // An existing name, a new one, and a 21-character name.
                foreach (string name in new[] { "Administrator", "newcomer", "TwentyOneCharactersXY" })
                {
                    form.txtUserName.Text = name;
                    refused.Add((bool)exists.Invoke(form, null));
                }
            });
            // Blocks until CloseDialogs has run the checks and closed the form.
            form.ShowDialog();
            Assert.Equal(new[] { true, false, true }, refused);
            // Only the two refused names showed a box: an id for the existing name, and plain text
            // for the length limit.
            Assert.Equal(new[] { "USER_EXISTS_ALREADY", "User Name cannot exceed more than 20 characters" }, boxes.Shown);
        }

        [Fact]
        public void APasswordChangeIsRefusedWithAWrongOldPassword()
        {
            CntrlUserSettingsAndProperties settings = work.SmartParts.FindByType<FrmUserProperties>()[0].cntrlUserSettingsAndProperties1;
            settings.User = NewUser("changer", "old");
            // Sets the text of the control's private text box with the given field name.
            void Type(string box, string text) => ((Control)typeof(CntrlUserSettingsAndProperties).GetField(box, BindingFlags.Instance | BindingFlags.NonPublic).GetValue(settings)).Text = text;
            Type("txtOldPassword", "wrong");
            Type("txtChangedPassword1", "new");
            Type("txtChangedPassword2", "new");
            Assert.False(settings.CheckPasswordForSettings());
            // Single also proves that no other box was shown since the constructor cleared the
            // log.
            Assert.StartsWith("Invalid Old Password", boxes.Shown.Single());
            Type("txtOldPassword", "old");
            // The same new password is accepted once the old password is right.
            Assert.True(settings.CheckPasswordForSettings());
        }
    }
}
