/*
 * Contract for a tree of PSJData nodes from which project groupings, projects, sites, jobs,
 * products and pieces are fetched. Callers can also refresh, save, delete, move, duplicate and
 * import through nodes, mostly getting an UpdateResult back, and can subscribe to EntityChanged.
 */
using ProjectGrouping = MimeRia.Infrastructure.Interface.BusinessEntities.ProjectGrouping; using Project = MimeRia.Infrastructure.Interface.BusinessEntities.Project; using Site = MimeRia.Infrastructure.Interface.BusinessEntities.Site;
using MimeRia.Infrastructure.Interface.BusinessEntities;
using MimeRia.Infrastructure.JalriTo;
using MimeRia.Modules.Jobs.Interface.Constants;
using System.Collections.Generic;
using System.Xml;

namespace MimeRia.Modules.Jobs.Interface.Services
{
    public interface IJobDataService 
    {
        PSJData GetPSJTreeData();
        PSJData GetPSJTreeData(PSJData parentNode);
        PSJData GetPSJData(string status);
        PSJData RefreshPSJData(PSJData node, string statusfilter);
        
        bool HasChildNodes(PSJData node);
     
        ProjectGrouping GetProjectGrouping(PSJData node);
        Project GetProject(PSJData node);
        Site GetSite(PSJData node);
        Job GetJob(PSJData node);
        Product GetProduct(PSJData node);
        Piece GetPiece(PSJData node);
        UpdateResult DeleteNode(PSJData node);
        UpdateResult Save(PSJBase entity, PSJData data);
       
        /// <summary>
        /// The UpdateResult comes back through the out parameter, not the return value.
        /// </summary>
        PSJBase NewPSJ(PSJBase psjEntity, out UpdateResult result);
        /// <summary>
        /// A lock obtained here is handed back through ReleaseLock.
        /// </summary>
        OptifabLock GetLock(PSJBase entity);
        event EntityChangedHandler EntityChanged;

        UpdateResult SaveDefineBundles(ProductCollection products, PSJData entity);
        UpdateResult JobDuplicate(PSJBase node);
        UpdateResult Move(PSJData source, PSJData target);
        /// <summary>
        /// Besides the UpdateResult, import details come back through jobImportResult.
        /// </summary>
        UpdateResult Import(List<ProcessEntity> processEntities, PSJBase node, XmlDataDocument doc, out JobImportResult jobImportResult);
        string GetproductlinearFootage(PSJData node);
        string GetJoblinearFootage(PSJData node);
        int GetRootNodeVersion();
        bool ReleaseLock(PSJBase entity, OptifabLock lockObj);
        JobCollection CloseJobs(JobCollection jobs);
        JobCollection OpenJobs(JobCollection jobsInBatch);
        /// <summary>
        /// Returns Moved, Deleted or UnChanged.
        /// </summary>
        NodeStatus IsMovedOrDeleted(PSJData node);
        void UpdateJobStatus(PSJBase node);
        void UpdateJobStatusBasedOnWorkflowCompletionStatus(JobCollection jobs);
    }
}
