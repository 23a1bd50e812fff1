using System;
using System.Windows.Forms;
using Infragistics.Practices.CompositeUI.WinForms;
using Microsoft.Practices.CompositeUI;
using Microsoft.Practices.CompositeUI.Commands;
using Microsoft.Practices.CompositeUI.EventBroker;
using Microsoft.Practices.CompositeUI.Menus;
using Microsoft.Practices.CompositeUI.UIElements;
using Microsoft.Practices.CompositeUI.WinForms;
using MimeRia.Infrastructure.Interface;
using MimeRia.Infrastructure.Interface.BusinessEntities;
using MimeRia.Infrastructure.Interface.Constants;
using MimeRia.Infrastructure.Interface.Services;
using MimeRia.Infrastructure.Library.Services;
using MimeRia.Modules.Jobs.Interface.Services;
using MimeRia.Modules.SharedServices.Services.Interface.Services;
using Xunit;
using Status = MimeRia.Infrastructure.Interface.BusinessEntities.Constants.Status;

/// <summary>Test helper (linked into the Shell, Schedule, Job Tracking, Cut Optimizer and Reports tests): jobs made as the Jobs module makes them.</summary>
static class ScheduledJobs
{
    /// <summary>The shell's root for the Schedule and Job Tracking tests: toolbar, explorer-bar and tab workspaces, services, and the shared and Jobs services; gives the explorer bar.</summary>
    public static UltraExplorerBarWorkspace ShellRoot(WorkItem root, Form shell, UltraMdiTabWorkspace tabs)
    {
        var adapters = new CommandAdapterMapService();
        adapters.Register(typeof(ToolStripItem), typeof(ToolStripItemCommandAdapter));
        root.Services.Add<ICommandAdapterMapService>(adapters);
        var sites = new UIElementAdapterFactoryCatalog();
        sites.RegisterFactory(new ToolStripUIAdapterFactory());
        root.Services.Add<IUIElementAdapterFactoryCatalog>(sites);
        var toolbar = new ToolStrip();
        var left = new UltraExplorerBarWorkspace { Dock = DockStyle.Left, Width = 280, Style = Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarStyle.OutlookNavigationPane };
        shell.Controls.Add(left);
        shell.Controls.Add(toolbar);
        tabs.MdiParent = shell;
        root.UIExtensionSites.RegisterSite("MainToolbar", toolbar);
        root.Workspaces.Add(left, "LeftWorkspace");
        root.Workspaces.Add(tabs, "RightWorkspace");
        root.Services.AddNew<bribeLioConfigService, IiLevelConfigService>();
        root.Services.AddNew<bribeLioMessageBoxService, IiLevelMessageBoxService>();
        root.Services.AddNew<bribeLioWorkItem, bribeLioWorkItem>();
        root.Services.AddNew<bribeLioRegisterService, IiLevelRegisterService>();
        root.Services.AddNew<bribeLioShellService, IiLevelShellService>();
        root.Services.AddNew<bribeLioCutConfigService, RenvoRaConfigService>();
        root.Services.AddNew<bribeLioProgressFormService, IiLevelProgressBarService>();
        root.Services.AddNew<EventBrokerService, IEventBrokerService>();
        root.Items.AddNew<MimeRia.Modules.SharedServices.Services.Module>().Load();
        root.Items.AddNew<MimeRia.Modules.Jobs.Services.Module>().Load();
        return left;
    }

    /// <summary>
    /// A new project and site named siteName and, under it, a Floor job of the type shipping on the day: each node added
    /// as the job tree's AddNewNode adds it (the job scheduled through the workflow service, then NewPSJ), and the job
    /// then set Open as the "OpenStatus" command does.
    /// </summary>
    public static Job Make(WorkItem root, string siteName, string name, DateTime ship, string jobType)
    {
        IJobDataService jobs = root.Services.Get<IJobDataService>();
        IWorkflowService workflow = root.Services.Get<IWorkflowService>();
        PSJData project = Add(jobs, jobs.GetPSJTreeData(), PSJNodeType.Project, siteName);
        PSJData site = Add(jobs, project, PSJNodeType.Site, siteName);
        PSJData data = Add(jobs, site, PSJNodeType.Job, name, entity =>
        {
            var job = (Job)entity;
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

    /// <summary>A node added under its parent through the Jobs service, as the tree's New commands add one; fill sets up the new entity first.</summary>
    public static PSJData Add(IJobDataService jobs, PSJData parent, PSJNodeType type, string name, Action<PSJBase> fill = null)
    {
        var data = new PSJData { NodeType = type, Parent = parent, Description = name };
        PSJBase entity = data.NewEntity();
        entity.CopyFromPsjData(data);
        fill?.Invoke(entity);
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
