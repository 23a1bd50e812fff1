/*
 * Runs the generated DataManager against the shared test database. Jobs built with
 * DbFixture.NewJob are committed, then read back by name to check fetch paths, join-path lookups,
 * update, delete and a conflicting update. Fetch and Save each open or take their own DataManager.
 * A test can therefore read through a fresh one and see only what reached the database, or load
 * rows into a DataManager whose later CommitAll writes their changes.
 */
using System;
using MimeRia.Infrastructure.JalriTo;
using OrmLib;
using Xunit;

namespace DataLayer.Tests
{
    /// <summary>
    /// Shares the one DbFixture of the "db" collection, so Config.Dsn is set before any DataManager
    /// is made. The database is kept across tests, which is why each test uses job names of its
    /// own.
    /// </summary>
    [Collection("db")]
    public class DataManagerTests
    {
        static MaterialList Fetch(string name, params DataManagerBase.FetchPathRelation[] paths) => Fetch(new DataManager(Config.Dsn), name, paths);

        static MaterialList Fetch(DataManager dm, string name, params DataManagerBase.FetchPathRelation[] paths)
        {
            // Criteria stay on the DataManager until cleared, so this adds an exact match on the
            // list name to whatever the caller already set.
            dm.QueryCriteria.And(JoinPath.MaterialList.Columns.MaterialListName, name, MatchType.Exact);
            // The fetch paths load the related rows with the list. When no list has the name the
            // result is null, as the first test checks.
            return dm.GetMaterialList(paths);
        }

        static void Save(string name)
        {
            DataManager dm = new DataManager(Config.Dsn);
            // The job is committed by a DataManager of its own, so a test's later Fetch starts
            // from the stored row.
            DbFixture.NewJob(dm, name);
            dm.CommitAll();
        }

        [Fact]
        public void CreatedJobIsFetchedByCriteriaWithItsFetchPaths()
        {
            DataManager dm = new DataManager(Config.Dsn);
            MaterialList job = DbFixture.NewJob(dm, "created");
            MaterialListDetail d = dm.NewMaterialListDetail(Util.GetPKForMaterialDetail(dm), 1, job);
            d.PieceFunction = Util.PIECE_FUNCTION_JOB;
            // One commit writes the project, site, list and detail together.
            dm.CommitAll();

            // A fresh DataManager reads back what was committed, with the detail rows and the
            // site's project loaded through the paths.
            MaterialList got = Fetch("created", FetchPath.MaterialList.MaterialListDetail, FetchPath.MaterialList.Site.Project);
            Assert.Equal(job.MaterialListID, got.MaterialListID);
            Assert.Equal(d.MaterialListDetailID, got.MaterialListDetails[0].MaterialListDetailID);
            Assert.Equal(job.Site.Project.ProjectID, got.Site.Project.ProjectID);
            Assert.Null(Fetch("no such job"));
        }

        [Fact]
        public void WorkflowIsFoundByGroupAndTypeNamesThroughJoinPaths()
        {
            DataManager dm = new DataManager(Config.Dsn);
            // This criterion selects the group that GetWorkflowJobGroup returns below.
            dm.QueryCriteria.And(JoinPath.WorkflowJobGroup.Columns.WorkflowJobGroupName, "Roof");
            Workflow wf = dm.NewWorkflow();
            wf.WorkflowDescription = "Roof/Panel Pack";
            var assignment = dm.NewWorkflowJobGroupToWorkflowJobTypeAssignment(dm.GetWorkflowJobGroup(), dm.NewWorkflowJobType("Panel Pack"), wf);
            // Without the clear, the group-name criterion would still apply to the process-group
            // query that follows.
            dm.QueryCriteria.Clear();
            dm.QueryCriteria.And(JoinPath.ProcessGroupToProcessAssignment.Columns.ProcessID, 2);
            dm.NewProcessToWorkflowAssignment(1, dm.GetProcessGroupToProcessAssignment(), Util.GetProcessStatusById("1", dm), wf).IsActive = true;
            dm.CommitAll();

            var found = Util.GetWorkflowAssignmentByName(new DataManager(Config.Dsn), "Roof", "Panel Pack");
            Assert.Equal(assignment.WorkflowJobGroupToWorkflowJobTypeAssignmentID, found.WorkflowJobGroupToWorkflowJobTypeAssignmentID);
            // A group that does not match the type's assignment gives null.
            Assert.Null(Util.GetWorkflowAssignmentByName(new DataManager(Config.Dsn), "Wall", "Panel Pack"));
        }

        [Fact]
        public void JobIsLinkedToTheAssignmentOfItsGroupAndLocation()
        {
            DataManager dm = new DataManager(Config.Dsn);
            MaterialList job = DbFixture.NewJob(dm, "wall job");
            // The first two string arguments are the pair looked up below, which the assertion
            // matches against the job's assignment.
            JobToWorkflowAssignment jw = Util.InsertJobToWorkflowAssignment(dm, job, "2", "3", "2");
            dm.CommitAll();

            DataManager read = new DataManager(Config.Dsn);
            read.QueryCriteria.And(JoinPath.JobToWorkflowAssignment.Columns.JobToWorkflowAssignmentID, jw.JobToWorkflowAssignmentID);
            var pair = Util.GetWorkflowJobGroupToJobLocationAssignment(new DataManager(Config.Dsn), "2", "3");
            // The ID is nullable; Value throws when the job was left unlinked, failing the test.
            Assert.Equal(pair.WorkflowJobGroupToJobLocationAssignmentID, read.GetJobToWorkflowAssignment().WorkflowJobGroupToJobLocationAssignmentID.Value);
        }

        [Fact]
        public void UpdateIsSaved()
        {
            Save("to update");
            DataManager dm = new DataManager(Config.Dsn);
            // Fetched into dm so that the rename below is written by dm's CommitAll.
            MaterialList job = Fetch(dm, "to update");
            job.MaterialListName = "updated";
            dm.CommitAll();
            Assert.Equal(job.MaterialListID, Fetch("updated").MaterialListID);
            Assert.Null(Fetch("to update"));
        }

        [Fact]
        public void DeleteRemovesTheRow()
        {
            Save("to delete");
            DataManager dm = new DataManager(Config.Dsn);
            // The delete takes effect when dm commits.
            Fetch(dm, "to delete").Delete();
            dm.CommitAll();
            Assert.Null(Fetch("to delete"));
        }

        [Fact]
        public void UpdateOfARowDeletedMeanwhileIsAConcurrencyFailure()
        {
            Save("contested");
            // Each DataManager loads its own copy of the row.
            DataManager mine = new DataManager(Config.Dsn), theirs = new DataManager(Config.Dsn);
            MaterialList job = Fetch(mine, "contested");
            Fetch(theirs, "contested").Delete();
            theirs.CommitAll();
            job.MaterialListName = "lost";
            // The other DataManager's delete is committed first, so this update finds no row and
            // CommitAll throws ApplicationException.
            Assert.Throws<ApplicationException>(() => mine.CommitAll());
        }
    }
}
