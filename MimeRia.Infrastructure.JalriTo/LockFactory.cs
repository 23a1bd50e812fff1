/*
 * Resolves a lock manager by name: it looks up the type named lockType in this namespace, invokes
 * its public static GetInstance with the connection string, and casts the result to ILock.
 */
using System;
using System.Reflection;

namespace MimeRia.Infrastructure.JalriTo {
    public class LockFactory {

        public static string OptiFabLockMgr = "OptiFabLockMgr";

        public static ILock GetLockMgr(string lockType, string connectionStr) {
            string lockMgrFullName = typeof(LockFactory).Namespace.ToString() + "." + lockType;
            MethodInfo method = Type.GetType(lockMgrFullName).GetMethod("GetInstance",
                BindingFlags.Static | BindingFlags.Public);
            return (ILock)method.Invoke(null, new object[] { connectionStr });
        }


    }
}
