/*
 * Checks two workflow rules of WorkflowPersistenceManager against the shared database. A
 * collection save that fails on a later entry must undo an earlier delete made in the same call. A
 * job type counts as in use only while a job group assignment refers to it. Each test first sets
 * up its rows through the ORM's DataManager and commits them.
 */
using MimeRia.Infrastructure.Interface.BusinessEntities;
using MimeRia.Infrastructure.PersistenceManager.WorkflowManager;
using Xunit;
using Orm = MimeRia.Infrastructure.JalriTo;

namespace DataLayer.Tests
{
    [Collection("db")]
    public class WorkflowPersistenceTests
    {
        [Fact]
        public void FailedWorkflowSaveRollsBackTheDeletesBeforeIt()
        {
            var dm = new Orm.DataManager(Orm.Config.Dsn);
            dm.QueryCriteria.And(Orm.JoinPath.WorkflowJobGroup.Columns.WorkflowJobGroupName, "Wall");
            Orm.Workflow wf = dm.NewWorkflow();
            wf.WorkflowDescription = "Wall/Panel";
            dm.NewWorkflowJobGroupToWorkflowJobTypeAssignment(dm.GetWorkflowJobGroup(), dm.NewWorkflowJobType("Panel"), wf);
            dm.CommitAll();

            // The delete comes first and the add second; the add names a job group that was never
            // created, so the save fails only after the delete has been attempted.
            UpdateResult r = new WorkflowPersistenceManager().SaveWorkflowCollection(new WorkflowCollection {
                new Workflow { WorkflowID = wf.WorkflowID, EntityAction = EntityAction.Delete },
                new Workflow { WorkflowJobGroup = new WorkflowJobGroup { JobGroupName = "No such group" },
                    WorkflowJobType = new WorkflowJobType { JobTypeName = "Panel" }, EntityAction = EntityAction.Add } });

            Assert.Equal("Action failed due to database error", r.Message);
            // A fresh DataManager with its own criteria looks the workflow up anew, so the check
            // sees the rows as they stand after the failed save.
            dm = new Orm.DataManager(Orm.Config.Dsn);
            dm.QueryCriteria.And(Orm.JoinPath.Workflow.Columns.WorkflowID, wf.WorkflowID);
            Assert.NotNull(dm.GetWorkflow());
        }

        [Fact]
        public void AJobTypeIsInUseOnlyWhileAJobGroupHasIt()
        {
            var dm = new Orm.DataManager(Orm.Config.Dsn);
            // Created and committed with no job group assignment, unlike the type that is found by
            // name below.
            Orm.WorkflowJobType unassigned = dm.NewWorkflowJobType("Unassigned");
            dm.CommitAll();
            var pm = new WorkflowPersistenceManager();
            WorkflowJobTypeCollection types = pm.GetWorkflowJobTypes();
            WorkflowJobType cutOnly = null;
            foreach (WorkflowJobType t in types) if (t.JobTypeName == "Cut Only") cutOnly = t;

            Assert.True(pm.IsJobTypeInUse(new WorkflowJobTypeCollection { cutOnly }));
            // The second collection carries only the ID of the unassigned type, and that is enough
            // for the check to report it as unused.
            Assert.False(pm.IsJobTypeInUse(new WorkflowJobTypeCollection { new WorkflowJobType { JobTypeId = unassigned.WorkflowJobTypeID } }));
        }
    }
}
