/*
 * Checks the shared workflow service against the test database. The constructor builds a bare root
 * WorkItem with the config, register and cut-config services, loads the SharedServices module and
 * takes IWorkflowService from it. SaveWorkflow stores one Wall/Panel Pack workflow under the
 * collection lock, and each test that reads workflows or schedules jobs calls it first. Next picks
 * dates at least a week ahead, so schedules built back from a ship date stay in the future.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using Microsoft.Practices.CompositeUI;
using MimeRia.Infrastructure.Interface.BusinessEntities;
using MimeRia.Infrastructure.Interface;
using MimeRia.Infrastructure.Interface.Services;
using MimeRia.Infrastructure.Library.Services;
using MimeRia.Modules.SharedServices.Services;
using MimeRia.Modules.SharedServices.Services.Interface;
using MimeRia.Modules.SharedServices.Services.Interface.Services;
using Xunit;

namespace SharedServices.Tests
{
    /// <summary>
    /// Tests in the same xUnit collection run one after another, never in parallel, so tests that
    /// share the database don't interleave.
    /// </summary>
    [Collection("db")]
    public class WorkflowServiceTests
    {
        /// <summary>
        /// Shared static keys, used both to save the workflow and to look it up again.
        /// </summary>
        static readonly WorkflowJobGroup Wall = new WorkflowJobGroup { JobGroupName = "Wall" };
        static readonly WorkflowJobType PanelPack = new WorkflowJobType { JobTypeName = "Panel Pack" };
        /// <summary>
        /// Static, because xUnit makes a new instance for each test; the workflow is saved at most
        /// once per test run.
        /// </summary>
        static bool workflowSaved;
        readonly IWorkflowService service;

        public WorkflowServiceTests()
        {
            MimeRia.Infrastructure.JalriTo.Util.SetUserId("1", "shared-services-test");
            var root = new WorkItem();
            root.Services.AddNew<bribeLioConfigService, IiLevelConfigService>();
            root.Services.AddNew<bribeLioWorkItem, bribeLioWorkItem>();
            root.Services.AddNew<bribeLioRegisterService, IiLevelRegisterService>();
            root.Services.AddNew<bribeLioCutConfigService, RenvoRaConfigService>();
            root.Items.AddNew<MimeRia.Modules.SharedServices.Services.Module>().Load();
            // IWorkflowService is only available after the module's Load has registered it.
            service = root.Services.Get<IWorkflowService>();
        }

        static DateTime Next(DayOfWeek day)
        {
            // Starts a week out, so the result is 7 to 13 days ahead. For example, from a
            // Wednesday, Next(Friday) is Wednesday + 7, then two more days, so 9 days ahead.
            DateTime d = DateTime.Today.AddDays(7);
            while (d.DayOfWeek != day) d = d.AddDays(1);
            return d;
        }

        /// <summary>Wall/Panel Pack: Cutting 2 days, then Delivery 1 day, saved through the service once.</summary>
        void SaveWorkflow()
        {
            // Later calls return here once a first call has finished saving.
            if (workflowSaved) return;
            Assert.True(service.GetWorkflowCollectionLock().Result);
            // The job type has to exist before a workflow can pair it with the Wall group.
            var types = new WorkflowJobTypeCollection { new WorkflowJobType { JobTypeName = "Panel Pack", EntityAction = EntityAction.Add } };
            Assert.True(service.SaveJobTypeCollection(types).Result);
            var workflows = new WorkflowCollection { new Workflow { WorkflowJobGroup = Wall, WorkflowJobType = PanelPack, EntityAction = EntityAction.Add } };
            Assert.True(service.SaveWorkflowCollection(workflows).Result);
            // Read back so the steps are added to the workflow as it is stored.
            Workflow workflow = service.GetWorkflow(Wall, PanelPack);
            // The steps are added in order, Cutting then Delivery, and that order is read back and
            // scheduled.
            workflow.WorkflowProcessCollection.Add(Step(4, "Cutting", 2, "Cutting", 2));
            workflow.WorkflowProcessCollection.Add(Step(5, "Delivery", 4, "Shipping", 1));
            Assert.True(service.ValidateWorkflowProcessCollection(workflow.WorkflowProcessCollection).Result);
            Assert.True(service.SaveWorkflowProcessCollection(workflow).Result);
            service.ReleaseWorkflowCollectionLock();
            // Set only after every save has succeeded, so a call that fails part way lets the next
            // test try again.
            workflowSaved = true;
        }

        /// <summary>
        /// Builds a step to be added, starting "Not Started", with its duration in working days.
        /// </summary>
        static WorkflowProcess Step(int processId, string process, int groupId, string group, double days)
        {
            return new WorkflowProcess
            {
                Process = new Process { ProcessID = processId, ProcessName = process },
                ProcessGroup = new ProcessGroup { ProcessGroupID = groupId, ProcessGroupName = group },
                StartingStatus = new ProcessStatus { ProcessStatusName = "Not Started" },
                ProcessDuration = days,
                EntityAction = EntityAction.Add
            };
        }

        [Fact]
        public void WorkingDaysSkipTheWeekend()
        {
            DateTime friday = Next(DayOfWeek.Friday), monday = friday.AddDays(3);
            Assert.Equal(new List<DayOfWeek> { DayOfWeek.Monday, DayOfWeek.Tuesday, DayOfWeek.Wednesday, DayOfWeek.Thursday, DayOfWeek.Friday }, service.GetAllWorkingDays());
            Assert.False(service.IsWorkingDay(friday.AddDays(1)));
            // One working day forward from Friday skips Saturday and Sunday and lands on Monday.
            Assert.Equal(monday, service.GetDateForDuration(friday, 1, true));
            // Two working days back from Monday: Friday is one, Thursday is two.
            Assert.Equal(friday.AddDays(-1), service.GetDateForDuration(monday, 2, false));
            // The true argument changes what is counted; here Friday to Monday gives 1.
            Assert.Equal(1, service.GetNumberOfWorkingDaysInTimeSpan(friday, monday, true));
        }

        [Fact]
        public void JobGroupsAndJobTypesAreListed()
        {
            SaveWorkflow();
            // The groups must come back in exactly this order.
            Assert.Equal(new[] { "Floor", "Wall", "Roof", "Whole House", "Misc" }, service.GetWorkflowJobGroups().Select(g => g.JobGroupName));
            Assert.Contains("Panel Pack", service.GetWorkflowJobTypes().Select(t => t.JobTypeName));
            Assert.Contains("Wall", service.GetWorkflowJobGroupsWithJobTypes().Select(g => g.JobGroupName));
            // These two names differ only in case and a trailing space, and validation still
            // treats them as the same name.
            var twice = new WorkflowJobTypeCollection { new WorkflowJobType { JobTypeName = "Panel" }, new WorkflowJobType { JobTypeName = "panel " } };
            Assert.False(service.ValidateJobTypeCollection(twice).Result);
        }

        [Fact]
        public void SavedWorkflowIsReadBackInOrder()
        {
            SaveWorkflow();
            WorkflowProcessCollection steps = service.GetWorkflow(Wall, PanelPack).WorkflowProcessCollection;
            // Each step is read back as name and duration, in the saved order.
            Assert.Equal(new[] { "Cutting:2", "Delivery:1" }, steps.Select(s => s.Process.ProcessName + ":" + s.ProcessDuration));
            Assert.Equal("Cutting", steps[0].ProcessGroup.ProcessGroupName);
        }

        [Fact]
        public void JobIsScheduledBackFromItsShipmentDate()
        {
            SaveWorkflow();
            DateTime tuesday = Next(DayOfWeek.Tuesday);
            // The job is planned backwards from a Tuesday ship date.
            Job job = service.ScheduleJob(new Job { ShipDate = tuesday }, service.GetWorkflowProcesses(Wall, PanelPack));
            Assert.Equal(new[] { "Cutting", "Delivery" }, job.JobProcessCollection.Select(p => p.Process.ProcessName));
            // Delivery takes 1 day and runs Monday to Tuesday. Cutting takes 2 days and ends
            // Monday, so it starts on the Thursday before: Friday is one day, and the weekend is
            // skipped. That Thursday is Tuesday - 5.
            Assert.Equal(new[] { tuesday.AddDays(-5), tuesday.AddDays(-1) }, job.JobProcessCollection.Select(p => p.StartDate));
            Assert.Equal(new[] { tuesday.AddDays(-1), tuesday }, job.JobProcessCollection.Select(p => p.EndDate));
            // The earliest start is at least two days ahead of today, so no step lies in the past.
            Assert.False(service.WereJobProcessesScheduledInThePast(job.JobProcessCollection));
        }

        [Fact]
        public void InvalidShipmentDatesAreRefused()
        {
            SaveWorkflow();
            WorkflowProcessCollection steps = service.GetWorkflowProcesses(Wall, PanelPack);
            // A Saturday ship date is refused, because the last step would have to end on a
            // non-working day.
            var saturday = Assert.Throws<InvalidShipmentDateException>(() => service.ScheduleJob(new Job { ShipDate = Next(DayOfWeek.Saturday) }, steps));
            Assert.Contains("not a working day", saturday.Message);
            // A date before today is refused even when the first argument is null.
            Assert.Throws<InvalidShipmentDateException>(() => service.ValidateShipmentDate(null, DateTime.Today.AddDays(-1)));
        }
    }
}
