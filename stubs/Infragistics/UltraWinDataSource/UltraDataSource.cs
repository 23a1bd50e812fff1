// Stand-in for Infragistics.Win.UltraWinDataSource: a designer-defined schema, bindable as an empty table of its columns.
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Data;

namespace Infragistics.Win.UltraWinDataSource
{
    public class UltraDataColumn
    {
        public UltraDataColumn(string key) { Key = key; }
        public string Key { get; }
        public Type DataType { get; set; } = typeof(string);
        public object DefaultValue { get; set; }
    }

    public class UltraDataColumnsCollection : List<UltraDataColumn>
    {
        public void AddRange(object[] columns) { foreach (UltraDataColumn c in columns) Add(c); }
    }

    public class UltraDataBand
    {
        public UltraDataColumnsCollection Columns { get; } = new UltraDataColumnsCollection();
    }

    public class UltraDataSource : Component, ISupportInitialize, IListSource
    {
        public UltraDataSource() { }
        public UltraDataSource(IContainer container) { container?.Add(this); }
        public UltraDataBand Band { get; } = new UltraDataBand();
        public bool ContainsListCollection => false;
        public IList GetList()
        {
            // Builds a new empty table each call, so no rows are kept, unlike Infragistics, whose
            // data source holds its own rows.
            var t = new DataTable("Band 0");
            foreach (var c in Band.Columns) t.Columns.Add(c.Key, c.DataType).DefaultValue = c.DefaultValue ?? DBNull.Value;
            return t.DefaultView;
        }
        public void BeginInit() { }
        public void EndInit() { }
    }
}
