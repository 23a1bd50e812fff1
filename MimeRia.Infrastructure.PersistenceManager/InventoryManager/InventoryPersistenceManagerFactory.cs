using System;


namespace MimeRia.Infrastructure.PersistenceManager.InventoryManager
{
    public class InventoryPersistenceManagerFactory
    {
        /// <summary>
        /// ManagerType must be a simple class name in this namespace that has a public static
        /// GetInstance. If it does not, GetType or GetMethod returns null and the call throws a
        /// NullReferenceException.
        /// </summary>
        public static  IinventoryPersistenceManager GetInventoryPersistenceManager(String ManagerType)
        {

            // Have to know the Current Namespace to properly find the type and build the class
            String TypeNameSpace = typeof(InventoryPersistenceManagerFactory).Namespace.ToString() + "." + ManagerType;

            // Retrieve the create instance mehtod for the resulting type
            System.Reflection.MethodInfo MyMethodInfo = System.Type.GetType(TypeNameSpace).GetMethod("GetInstance", System.Reflection.BindingFlags.Static | System.Reflection.BindingFlags.Public);

            // Invoke the method to return the new instance of the type selected
            return (IinventoryPersistenceManager)MyMethodInfo.Invoke(null, null);
        }
    }
}
