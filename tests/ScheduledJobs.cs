using System;
using Microsoft.Practices.CompositeUI;
using MimeRia.Infrastructure.Interface;
using MimeRia.Infrastructure.Interface.BusinessEntities;
using MimeRia.Infrastructure.Interface.Constants;
using MimeRia.Infrastructure.Interface.Services;
using MimeRia.Modules.Jobs.Interface.Services;
using MimeRia.Modules.SharedServices.Services.Interface.Services;
using Xunit;
using Status = MimeRia.Infrastructure.Interface.BusinessEntities.Constants.Status;

/// <summary>Test helper (linked into Schedule.Tests and JobTracking.Tests): open scheduled jobs made as the Jobs module makes them.</summary>
static class ScheduledJobs
{
    /// <summary>
    /// A new project and site named siteName and, under it, a Floor job of the type shipping on the day: each node added
    /// as the job tree's AddNewNode adds it (the job scheduled through the workflow service, then NewPSJ), and the job
    /// then set Open as the "OpenStatus" command does.
    /// </summary>
    public static Job Make(WorkItem root, string siteName, string name, DateTime ship, string jobType)
    {
        IJobDataService jobs = root.Services.Get<IJobDataService>();
        IWorkflowService workflow = root.Services.Get<IWorkflowService>();
        PSJData project = Add(jobs, jobs.GetPSJTreeData(), PSJNodeType.Project, siteName, null);
        PSJData site = Add(jobs, project, PSJNodeType.Site, siteName, null);
        PSJData data = Add(jobs, site, PSJNodeType.Job, name, job =>
        {
            job.PlanLevel = "varies";
            job.PlanName = "UserAdd";
            job.JobLocation = new JobLocation { JobLocationName = root.Services.Get<RenvoRaConfigService>().GetConfigValue(Configs.DefaultJobLocation.Name).NewValue };
            job.JobGroup = new WorkflowJobGroup { JobGroupName = "Floor" };
            job.WorkflowJobType = new WorkflowJobType { JobTypeName = jobType };
            job.ShipDate = ship;
            workflow.ScheduleJob(job, workflow.GetWorkflowProcesses(job.JobGroup, job.WorkflowJobType));
        });
        Job made = jobs.GetJob(data);
        made.Status = Status.Open;
        UpdateResult opened = jobs.Save(made, data);
        Assert.True(opened.Result, opened.Message);
        return made;
    }

    static PSJData Add(IJobDataService jobs, PSJData parent, PSJNodeType type, string name, Action<Job> schedule)
    {
        var data = new PSJData { NodeType = type, Parent = parent, Description = name };
        PSJBase entity = data.NewEntity();
        entity.CopyFromPsjData(data);
        schedule?.Invoke((Job)entity);
        UpdateResult result;
        entity = jobs.NewPSJ(entity, out result);
        Assert.True(result.Result, result.Message);
        data.PrimaryKey = entity.ChildID;
        data.UID = entity.UID;
        data.Version = entity.Version;
        parent.Version = entity.ParentVersion;
        return data;
    }
}
