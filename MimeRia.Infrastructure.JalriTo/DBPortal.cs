/*
 * Keeps a process-wide table of DataManager objects keyed by string, reached through GetInstance
 * after the static constructor fills it. Callers register a manager under a key, fetch it by that
 * key to load and edit rows, then call Commit with the key to write the changes; Remove drops the
 * entry.
 */
using System.Collections;
using OrmLib;

namespace MimeRia.Infrastructure.JalriTo
{
    /// <summary>
    /// 数据库对象管理器，根据传入的数据类型调用相应的DbMgr,只能有一个实例在内存中
    /// </summary>
    public class DBPortal
    {
        public const string Work_Order = "work_order";
        public const string inventory = "inventory";
        public const string job = "job";
        private static DBPortal instance;
        private DBPortal()
        {
            dbManagers = new Hashtable();
        }
        /// <summary>
        /// 获取数据管理器
        /// </summary>
        /// <returns></returns>
        public static DBPortal GetInstance()
        {
            return instance;
        }
        /// <summary>
        /// 给类实例添加DataManager对象
        /// </summary>
        /// <param name="key"></param>
        public void AddDbMgr(string key)
        {
            AddDbMgr(key,MimeRia.Infrastructure.JalriTo.Config.Dsn);
        }
        /// <summary>
        /// 给类实例添加DataManager对象
        /// </summary>
        /// <param name="key"></param>
        /// <param name="connectionString"></param>
        public void AddDbMgr(string key,string connectionString)
        {
            lock (dbManagers)
            {
                // Registration is first-wins: if the key already holds a manager, the new
                // connection string is ignored and no manager is created.
                if (dbManagers[key] != null)
                    return;
                dbManagers.Add(key, new DataManager(connectionString));
            }
        }

        /// <summary>
        /// Registers a manager built elsewhere, under the same first-wins rule.
        /// </summary>
        public void AddDbMgr(string key, DataManager dm)
        {
            lock (dbManagers)
            {
                if (dbManagers[key] != null)
                    return;
                dbManagers.Add(key, dm);
            }
        }

        public void Remove(string key)
        {
            lock (dbManagers)
            {
                dbManagers.Remove(key);
            }
        }
        /// <summary>
        /// Returns null when the key was never added or has been removed, since Hashtable yields
        /// null for a missing key.
        /// </summary>
        public DataManager GetDBMagr(string key)
        {
            return (DataManager)dbManagers[key];
        }
        /// <summary>
        /// 将对象落到数据库上
        /// </summary>
        /// <param name="key">DataManager实例的key</param>
        public void Commit(string key)
        {
            DataManager dm = (DataManager)dbManagers[key];
            // An unknown key makes Commit return without doing anything.
            if (dm == null)
                return;
            System.Collections.ArrayList keys = new ArrayList();
            
            foreach (System.Data.DataRow dr in dm.DataSet.Tables["MaterialList"].Rows)
            {
                keys.Add(dr["MaterialListID"].ToString());
            }
            if (dm != null)
            {
                dm.CommitAll();
            }
        }
        static DBPortal()
        {
            instance = new DBPortal();
        }
        private Hashtable dbManagers;
    }
}
