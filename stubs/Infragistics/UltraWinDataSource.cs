// Stand-in for the Infragistics WinForms library: Infragistics.Win.UltraWinDataSource.UltraDataSource,
// an in-memory data source kept in a System.Data.DataTable (the UltraGrid stand-in binds that table).
using System;
using System.Collections;
using System.ComponentModel;
using System.Data;

namespace Infragistics.Win.UltraWinDataSource
{
    public class UltraDataSource : Component, ISupportInitialize, IListSource
    {
        readonly DataTable table = new DataTable("Band 0");
        readonly UltraDataBand band;
        readonly UltraDataRowsCollection rows;
        public UltraDataSource() { band = new UltraDataBand(this); rows = new UltraDataRowsCollection(this); }
        public UltraDataSource(IContainer container) : this() { if (container != null) container.Add(this); }
        public UltraDataBand Band { get { return band; } }
        public UltraDataRowsCollection Rows { get { return rows; } }
        public void BeginInit() { }
        public void EndInit() { }
        public void SetCellValue(UltraDataRow row, string columnKey, object value) { row[columnKey] = value; }
        internal DataTable Table { get { return table; } }
        bool IListSource.ContainsListCollection { get { return false; } }
        IList IListSource.GetList() { return table.DefaultView; }
    }

    public class UltraDataBand
    {
        readonly UltraDataSource source;
        internal UltraDataBand(UltraDataSource source) { this.source = source; Columns = new UltraDataColumnsCollection(source); }
        public string Key { get { return source.Table.TableName; } set { source.Table.TableName = value; } }
        public UltraDataColumnsCollection Columns { get; private set; }
        /// <summary>
        /// AllowAdd, AllowDelete and ReadOnly are only stored in this stub and nothing reads them,
        /// whereas in Infragistics they limit adding, deleting and editing rows in bound controls.
        /// </summary>
        public DefaultableBoolean AllowAdd { get; set; }
        public DefaultableBoolean AllowDelete { get; set; }
        public DefaultableBoolean ReadOnly { get; set; }
        public object Tag { get; set; }
    }

    public class UltraDataColumnsCollection : IEnumerable
    {
        readonly UltraDataSource source;
        readonly ArrayList list = new ArrayList();
        internal UltraDataColumnsCollection(UltraDataSource source) { this.source = source; }
        public int Count { get { return list.Count; } }
        public UltraDataColumn this[int index] { get { return (UltraDataColumn)list[index]; } }
        public UltraDataColumn this[string key] { get { foreach (UltraDataColumn c in list) if (string.Equals(c.Key, key, StringComparison.OrdinalIgnoreCase)) return c; return null; } }
        public bool Exists(string key) { return this[key] != null; }
        public UltraDataColumn Add(string key) { return Add(new UltraDataColumn(key)); }
        public UltraDataColumn Add(string key, Type dataType) { var c = new UltraDataColumn(key) { DataType = dataType }; return Add(c); }
        public void AddRange(object[] columns) { foreach (UltraDataColumn c in columns) Add(c); }
        UltraDataColumn Add(UltraDataColumn c) { c.Attach(source.Table); list.Add(c); return c; }
        public void Remove(UltraDataColumn c) { list.Remove(c); if (c.dataColumn != null) source.Table.Columns.Remove(c.dataColumn); c.dataColumn = null; }
        public void Clear() { foreach (UltraDataColumn c in list.ToArray()) Remove(c); }
        public IEnumerator GetEnumerator() { return list.GetEnumerator(); }
    }

    public class UltraDataColumn
    {
        internal DataColumn dataColumn;
        Type dataType = typeof(string);
        public UltraDataColumn(string key) { Key = key; }
        public string Key { get; set; }
        public Type DataType
        {
            get { return dataType; }
            set { dataType = value ?? typeof(string); if (dataColumn != null && dataColumn.Table.Rows.Count == 0) dataColumn.DataType = dataType; }
        }
        public object DefaultValue
        {
            get { return dataColumn == null ? null : dataColumn.DefaultValue; }
            set { if (dataColumn != null) dataColumn.DefaultValue = value ?? DBNull.Value; }
        }
        /// <summary>
        /// ReadOnly, AllowDBNull and Caption are only stored here and never reach the DataColumn,
        /// while in Infragistics they govern the column in bound controls.
        /// </summary>
        public bool ReadOnly { get; set; }
        public DefaultableBoolean AllowDBNull { get; set; }
        public string Caption { get; set; }
        internal void Attach(DataTable t) { dataColumn = t.Columns.Add(Key, dataType); }
    }

    public class UltraDataRowsCollection : IEnumerable
    {
        readonly UltraDataSource source;
        internal UltraDataRowsCollection(UltraDataSource source) { this.source = source; }
        public int Count { get { return source.Table.Rows.Count; } }
        /// <summary>
        /// Each lookup wraps the DataRow in a new UltraDataRow, so a Tag set on one is gone at the
        /// next lookup or enumeration, unlike Infragistics, which keeps its row objects and their
        /// Tag.
        /// </summary>
        public UltraDataRow this[int index] { get { return new UltraDataRow(source.Table.Rows[index]); } }
        public UltraDataRow Add() { var r = source.Table.NewRow(); source.Table.Rows.Add(r); return new UltraDataRow(r); }
        public UltraDataRow Add(object[] values) { return new UltraDataRow(source.Table.Rows.Add(values)); }
        public void Clear() { source.Table.Rows.Clear(); }
        public void SetCount(int count)
        {
            while (source.Table.Rows.Count > count) source.Table.Rows.RemoveAt(source.Table.Rows.Count - 1);
            while (source.Table.Rows.Count < count) Add();
        }
        public IEnumerator GetEnumerator() { foreach (DataRow r in source.Table.Rows) yield return new UltraDataRow(r); }
    }

    public class UltraDataRow
    {
        readonly DataRow row;
        internal UltraDataRow(DataRow row) { this.row = row; }
        public int Index { get { return row.Table.Rows.IndexOf(row); } }
        public object this[int column] { get { return row[column]; } set { row[column] = value ?? DBNull.Value; } }
        public object this[string column] { get { return row[column]; } set { row[column] = value ?? DBNull.Value; } }
        public object GetCellValue(int column) { return row[column]; }
        public void SetCellValue(int column, object value) { row[column] = value ?? DBNull.Value; }
        public object Tag { get; set; }
    }
}
