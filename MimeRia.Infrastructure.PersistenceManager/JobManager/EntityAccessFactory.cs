/*
 * Creates a job persistence manager by reflection: it builds the type name "<this
 * namespace>.<objectName>EntityAccess" and invokes that type's public static GetInstance with the
 * business entity.
 */
using System;
using System.Data.SqlClient;
using System.Reflection;
using MimeRia.Infrastructure.Interface.BusinessEntities;

namespace MimeRia.Infrastructure.PersistenceManager.JobManager
{
    public class EntityAccessFactory
    {
        public static IJobPersistenceManager GetJobPersistenceManager(string objectName, object BusinessEntity)
        {
            string fullName = typeof(EntityAccessFactory).Namespace.ToString() + "." + objectName + "EntityAccess";
            MethodInfo mi = Type.GetType(fullName).GetMethod("GetInstance", BindingFlags.Public | BindingFlags.Static);
            object[] parameters = new object[] { BusinessEntity };
            return (IJobPersistenceManager)mi.Invoke(null, parameters);
        }
    }
}
