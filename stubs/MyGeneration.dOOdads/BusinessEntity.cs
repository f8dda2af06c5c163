// Working replacement of the MyGeneration dOOdads runtime, written from the project's call sites:
// the entity's rows (a DataTable with a row cursor) and typed access to the current row.
using System;
using System.Data;
using System.IO;

namespace MyGeneration.dOOdads
{
    public abstract class BusinessEntity
    {
        private System.Data.DataTable _table;
        private DataRow _row;
        private int _index;

        public string QuerySource { get; set; }
        public string MappingName { get; set; }
        public string SchemaStoredProcedure { get { return ""; } }
        public EntityQuery Query { get; } = new EntityQuery();

        public System.Data.DataTable DataTable
        {
            get { return _table; }
            set { _table = value; Rewind(); }
        }

        public int RowCount { get { return _table == null ? 0 : _table.DefaultView.Count; } }
        public bool EOF { get { return _row == null; } }

        public string Sort
        {
            get { return _table == null ? "" : _table.DefaultView.Sort; }
            set { _table.DefaultView.Sort = value; Rewind(); }
        }

        public string Filter
        {
            get { return _table == null ? "" : _table.DefaultView.RowFilter; }
            set { _table.DefaultView.RowFilter = value; Rewind(); }
        }

        public void Rewind() { MoveTo(0); }
        public bool MoveNext() { MoveTo(_index + 1); return _row != null; }

        private void MoveTo(int index)
        {
            _index = index;
            _row = _table != null && index < _table.DefaultView.Count ? _table.DefaultView[index].Row : null;
        }

        private void MakeCurrent(DataRow row)
        {
            _row = row;
            var view = _table.DefaultView;
            for (_index = 0; _index < view.Count && view[_index].Row != row; _index++) { }
        }

        public virtual void AddNew()
        {
            if (_table == null) _table = new System.Data.DataTable(MappingName);
            var row = _table.NewRow();
            _table.Rows.Add(row);
            MakeCurrent(row);
        }

        public void Duplicate()
        {
            var row = _table.NewRow();
            row.ItemArray = _row.ItemArray;
            _table.Rows.InsertAt(row, _table.Rows.IndexOf(_row) + 1);
            MakeCurrent(row);
        }

        public virtual void FlushData()
        {
            DataTable = null;
            Query.FlushWhereParameters();
            Query.FlushAggregateParameters();
        }

        public void Deserialize(string xml)
        {
            var set = new DataSet();
            set.ReadXml(new StringReader(xml));
            DataTable = set.Tables.Count > 0 ? set.Tables[0] : new System.Data.DataTable(MappingName);
        }

        // Column access on the current row; a column missing from the table, or read with no
        // current row (PortableBid reads an unloaded Company), reads as null.
        public object GetColumn(string column)
        {
            return _row != null && _table.Columns.Contains(column) ? _row[column] : DBNull.Value;
        }

        public void SetColumn(string column, object value)
        {
            Set(column, value, value == null || value is DBNull ? typeof(object) : value.GetType());
        }

        public bool IsColumnNull(string column) { return GetColumn(column) is DBNull; }
        public void SetColumnNull(string column) { Set(column, null, typeof(object)); }

        /// <summary>
        /// A column the table lacks is added here, typed by the caller, before the value is stored;
        /// dOOdads writes through the DataRow indexer directly, where an unknown column throws
        /// ArgumentException.
        /// </summary>
        private void Set(string column, object value, Type type)
        {
            if (!_table.Columns.Contains(column)) _table.Columns.Add(column, type);
            _row[column] = value ?? DBNull.Value;
        }

        private T Get<T>(string column, Func<object, T> convert)
        {
            var value = GetColumn(column);
            // A DBNull value gives default(T) here, such as null, 0 or false; dOOdads casts the
            // stored value, so reading a null column that way throws InvalidCastException.
            return value is DBNull ? default(T) : convert(value);
        }

        private string GetAsString(string column)
        {
            var value = GetColumn(column);
            return value is DBNull ? "" : Convert.ToString(value);
        }

        public string GetString(string column) { return Get(column, Convert.ToString); }
        public void SetString(string column, string value) { Set(column, value, typeof(string)); }
        public string GetStringAsString(string column) { return GetAsString(column); }
        public string SetStringAsString(string column, string value) { return value; }

        public int GetInteger(string column) { return Get(column, Convert.ToInt32); }
        public void SetInteger(string column, int value) { Set(column, value, typeof(int)); }
        public string GetIntegerAsString(string column) { return GetAsString(column); }
        public int SetIntegerAsString(string column, string value) { return int.Parse(value); }

        public bool GetBoolean(string column) { return Get(column, Convert.ToBoolean); }
        public void SetBoolean(string column, bool value) { Set(column, value, typeof(bool)); }
        public string GetBooleanAsString(string column) { return GetAsString(column); }
        public bool SetBooleanAsString(string column, string value) { return bool.Parse(value); }

        public decimal GetDecimal(string column) { return Get(column, Convert.ToDecimal); }
        public void SetDecimal(string column, decimal value) { Set(column, value, typeof(decimal)); }
        public string GetDecimalAsString(string column) { return GetAsString(column); }
        public decimal SetDecimalAsString(string column, string value) { return decimal.Parse(value); }

        public DateTime GetDateTime(string column) { return Get(column, Convert.ToDateTime); }
        public void SetDateTime(string column, DateTime value) { Set(column, value, typeof(DateTime)); }
        public string GetDateTimeAsString(string column) { return GetAsString(column); }
        public DateTime SetDateTimeAsString(string column, string value) { return DateTime.Parse(value); }

        public double GetDouble(string column) { return Get(column, Convert.ToDouble); }
        public void SetDouble(string column, double value) { Set(column, value, typeof(double)); }
        public string GetDoubleAsString(string column) { return GetAsString(column); }
        public double SetDoubleAsString(string column, string value) { return double.Parse(value); }

        public short GetShort(string column) { return Get(column, Convert.ToInt16); }
        public void SetShort(string column, short value) { Set(column, value, typeof(short)); }
        public string GetShortAsString(string column) { return GetAsString(column); }
        public short SetShortAsString(string column, string value) { return short.Parse(value); }

        public byte GetByte(string column) { return Get(column, Convert.ToByte); }
        public void SetByte(string column, byte value) { Set(column, value, typeof(byte)); }
        public string GetByteAsString(string column) { return GetAsString(column); }
        public byte SetByteAsString(string column, string value) { return byte.Parse(value); }

        public Guid GetGuid(string column) { return Get(column, v => v is Guid g ? g : new Guid(Convert.ToString(v))); }
        public void SetGuid(string column, Guid value) { Set(column, value, typeof(Guid)); }
        public string GetGuidAsString(string column) { return GetAsString(column); }
        public Guid SetGuidAsString(string column, string value) { return new Guid(value); }

        public byte[] GetByteArray(string column) { return Get(column, v => (byte[])v); }
        public void SetByteArray(string column, byte[] value) { Set(column, value, typeof(byte[])); }

        public abstract void Save();

        protected virtual IDbCommand GetInsertCommand() { return null; }
        protected virtual IDbCommand GetUpdateCommand() { return null; }
        protected virtual IDbCommand GetDeleteCommand() { return null; }
    }
}
