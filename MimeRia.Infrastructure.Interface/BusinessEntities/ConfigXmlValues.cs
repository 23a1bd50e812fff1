/*
 * A typed DataSet with a single ConfigValue table of three string columns: Key, Value and
 * DefaultValue. The constructor names the set and adds the one table instance. The table's
 * overrides make NewRow build ConfigValueRow objects, which AddConfigValueRow fills in a single
 * call and the typed row properties read and write.
 */
using System;
using System.Collections;
using System.Data;

namespace MimeRia.Infrastructure.Interface.BusinessEntities
{
    /// <summary>
    /// Typed DataSet of a user's settings document: ConfigValues holding ConfigValue rows of Key,
    /// Value and DefaultValue, the XML that User writes.
    /// </summary>
    public class ConfigXmlValues : DataSet
    {
        /// <summary>
        /// Created by the field initializer before the constructor runs, so ConfigValue returns the
        /// same table instance that the constructor adds to Tables.
        /// </summary>
        private readonly ConfigValueDataTable configValue = new ConfigValueDataTable();

        public ConfigXmlValues()
        {
            // When the set is written as XML, DataSetName becomes the root element name.
            DataSetName = "ConfigValues";
            Tables.Add(configValue);
        }

        public ConfigValueDataTable ConfigValue
        {
            get { return configValue; }
        }

        public class ConfigValueDataTable : DataTable
        {
            public ConfigValueDataTable() : base("ConfigValue")
            {
                Columns.Add("Key", typeof(string));
                Columns.Add("Value", typeof(string));
                Columns.Add("DefaultValue", typeof(string));
            }

            public IEnumerator GetEnumerator()
            {
                return Rows.GetEnumerator();
            }

            public ConfigValueRow AddConfigValueRow(string key, string value, string defaultValue)
            {
                // The cast works only because GetRowType and NewRowFromBuilder are overridden;
                // NewRow builds its row through NewRowFromBuilder, so without them the cast would
                // throw InvalidCastException.
                ConfigValueRow row = (ConfigValueRow)NewRow();
                row.Key = key;
                row.Value = value;
                row.DefaultValue = defaultValue;
                // The row stays detached until this Add, and there is no primary key or unique
                // constraint, so two rows with the same Key are both kept.
                Rows.Add(row);
                return row;
            }

            public void RemoveConfigValueRow(ConfigValueRow row)
            {
                Rows.Remove(row);
            }

            protected override Type GetRowType()
            {
                return typeof(ConfigValueRow);
            }

            protected override DataRow NewRowFromBuilder(DataRowBuilder builder)
            {
                return new ConfigValueRow(builder);
            }
        }

        public class ConfigValueRow : DataRow
        {
            internal ConfigValueRow(DataRowBuilder builder) : base(builder)
            {
            }

            public string Key
            {
                // A cell holding DBNull, such as Key absent from loaded XML, makes this cast
                // throw; IsKeyNull lets a caller check first.
                get { return (string)this["Key"]; }
                set { this["Key"] = value; }
            }

            public string Value
            {
                get { return (string)this["Value"]; }
                set { this["Value"] = value; }
            }

            public string DefaultValue
            {
                get { return (string)this["DefaultValue"]; }
                set { this["DefaultValue"] = value; }
            }

            public bool IsKeyNull()
            {
                return IsNull("Key");
            }
        }
    }
}
