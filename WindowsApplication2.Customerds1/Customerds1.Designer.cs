using System;
using System.ComponentModel;
using System.Data;
using System.Diagnostics;
using System.Runtime.Serialization;

namespace WindowsApplication2
{
    [Serializable()]
    [DebuggerStepThrough()]
    [DesignerCategory("code")]
    [ToolboxItem(true)]
    public class Customerds1 : DataSet
    {
        private lamesa1DataTable tablelamesa1;
        public Customerds1()
        {
            InitClass();
            var schemaChangedHandler = new CollectionChangeEventHandler(this.SchemaChanged);
            Tables.CollectionChanged += schemaChangedHandler;
            Relations.CollectionChanged += schemaChangedHandler;
        }

        protected Customerds1(SerializationInfo info, StreamingContext context)
        {
            var strSchema = (string)info.GetValue("XmlSchema", typeof(string));
            if (strSchema != null)
            {
                var ds = new DataSet();
                ds.ReadXmlSchema(new System.Xml.XmlTextReader(new System.IO.StringReader(strSchema)));
                if (ds.Tables["lamesa1"] != null)
                    Tables.Add(new lamesa1DataTable(ds.Tables["lamesa1"]));
                DataSetName = ds.DataSetName;
                Prefix = ds.Prefix;
                Namespace = ds.Namespace;
                Locale = ds.Locale;
                CaseSensitive = ds.CaseSensitive;
                EnforceConstraints = ds.EnforceConstraints;
                Merge(ds, false, MissingSchemaAction.Add);
                InitVars();
            }
            else
                InitClass();

            GetSerializationData(info, context);
            var schemaChangedHandler = new CollectionChangeEventHandler(this.SchemaChanged);
            Tables.CollectionChanged += schemaChangedHandler;
            Relations.CollectionChanged += schemaChangedHandler;
        }

        [Browsable(false)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
        public lamesa1DataTable lamesa1
        {
            get
            {
                return tablelamesa1;
            }
        }

        public override DataSet Clone()
        {
            var cln = (Customerds1)base.Clone();
            cln.InitVars();
            return cln;
        }

        protected override bool ShouldSerializeTables()
        {
            return false;
        }

        protected override bool ShouldSerializeRelations()
        {
            return false;
        }

        protected override void ReadXmlSerializable(System.Xml.XmlReader reader)
        {
            Reset();
            var ds = new DataSet();
            ds.ReadXml(reader);
            if (ds.Tables["lamesa1"] != null)
                Tables.Add(new lamesa1DataTable(ds.Tables["lamesa1"]));
            DataSetName = ds.DataSetName;
            Prefix = ds.Prefix;
            Namespace = ds.Namespace;
            Locale = ds.Locale;
            CaseSensitive = ds.CaseSensitive;
            EnforceConstraints = ds.EnforceConstraints;
            Merge(ds, false, MissingSchemaAction.Add);
            InitVars();
        }

        protected override System.Xml.Schema.XmlSchema GetSchemaSerializable()
        {
            var stream = new System.IO.MemoryStream();
            WriteXmlSchema(new System.Xml.XmlTextWriter(stream, null));
            stream.Position = 0L;
            return System.Xml.Schema.XmlSchema.Read(new System.Xml.XmlTextReader(stream), null);
        }

        internal void InitVars()
        {
            tablelamesa1 = (lamesa1DataTable)Tables["lamesa1"];
            if (tablelamesa1 != null)
                tablelamesa1.InitVars();
        }

        private void InitClass()
        {
            DataSetName = "Customerds1";
            Prefix = "";
            Namespace = "http://www.tempuri.org/Customerds1.xsd";
            Locale = new System.Globalization.CultureInfo("en-US");
            CaseSensitive = false;
            EnforceConstraints = true;
            tablelamesa1 = new lamesa1DataTable();
            Tables.Add(tablelamesa1);
        }

        private bool ShouldSerializelamesa1()
        {
            return false;
        }

        private void SchemaChanged(object sender, CollectionChangeEventArgs e)
        {
            if (e.Action == CollectionChangeAction.Remove)
                InitVars();
        }

        [DebuggerStepThrough()]
        public class lamesa1DataTable : DataTable, System.Collections.IEnumerable
        {
            public event lamesa1RowChangeEventHandler lamesa1RowChanged;
            public event lamesa1RowChangeEventHandler lamesa1RowChanging;
            public event lamesa1RowChangeEventHandler lamesa1RowDeleted;
            public event lamesa1RowChangeEventHandler lamesa1RowDeleting;

            private DataColumn columnCustomerID;
            private DataColumn columnFirstName;
            private DataColumn columnLastName;
            private DataColumn columnAddress;
            private DataColumn columnCity;
            private DataColumn columnPhone;
            private DataColumn columnEmail;

            internal lamesa1DataTable() : base("lamesa1")
            {
                InitClass();
            }

            internal lamesa1DataTable(DataTable table) : base(table.TableName)
            {
                if (table.CaseSensitive != table.DataSet.CaseSensitive)
                    CaseSensitive = table.CaseSensitive;
                if (table.Locale.ToString() != table.DataSet.Locale.ToString())
                    Locale = table.Locale;
                if (table.Namespace != table.DataSet.Namespace)
                    Namespace = table.Namespace;
                Prefix = table.Prefix;
                MinimumCapacity = table.MinimumCapacity;
                DisplayExpression = table.DisplayExpression;
            }

            [Browsable(false)]
            public int Count
            {
                get
                {
                    return Rows.Count;
                }
            }

            internal DataColumn CustomerIDColumn
            {
                get
                {
                    return columnCustomerID;
                }
            }

            internal DataColumn FirstNameColumn
            {
                get
                {
                    return columnFirstName;
                }
            }

            internal DataColumn LastNameColumn
            {
                get
                {
                    return columnLastName;
                }
            }

            internal DataColumn AddressColumn
            {
                get
                {
                    return columnAddress;
                }
            }

            internal DataColumn CityColumn
            {
                get
                {
                    return columnCity;
                }
            }

            internal DataColumn PhoneColumn
            {
                get
                {
                    return columnPhone;
                }
            }

            internal DataColumn EmailColumn
            {
                get
                {
                    return columnEmail;
                }
            }

            public lamesa1Row this[int index]
            {
                get
                {
                    return (lamesa1Row)Rows[index];
                }
            }

            public void Addlamesa1Row(lamesa1Row row)
            {
                Rows.Add(row);
            }

            public lamesa1Row Addlamesa1Row(string CustomerID, string FirstName, string LastName, string Address, string City, string Phone, string Email)
            {
                var rowlamesa1Row = (lamesa1Row)NewRow();
                rowlamesa1Row.ItemArray = new object[] { CustomerID, FirstName, LastName, Address, City, Phone, Email };
                Rows.Add(rowlamesa1Row);
                return rowlamesa1Row;
            }

            public System.Collections.IEnumerator GetEnumerator()
            {
                return Rows.GetEnumerator();
            }

            public override DataTable Clone()
            {
                var cln = (lamesa1DataTable)base.Clone();
                cln.InitVars();
                return cln;
            }

            protected override DataTable CreateInstance()
            {
                return new lamesa1DataTable();
            }

            internal void InitVars()
            {
                columnCustomerID = Columns["CustomerID"];
                columnFirstName = Columns["FirstName"];
                columnLastName = Columns["LastName"];
                columnAddress = Columns["Address"];
                columnCity = Columns["City"];
                columnPhone = Columns["Phone"];
                columnEmail = Columns["Email"];
            }

            private void InitClass()
            {
                columnCustomerID = new DataColumn("CustomerID", typeof(string), null, System.Data.MappingType.Element);
                Columns.Add(columnCustomerID);
                columnFirstName = new DataColumn("FirstName", typeof(string), null, System.Data.MappingType.Element);
                Columns.Add(columnFirstName);
                columnLastName = new DataColumn("LastName", typeof(string), null, System.Data.MappingType.Element);
                Columns.Add(columnLastName);
                columnAddress = new DataColumn("Address", typeof(string), null, System.Data.MappingType.Element);
                Columns.Add(columnAddress);
                columnCity = new DataColumn("City", typeof(string), null, System.Data.MappingType.Element);
                Columns.Add(columnCity);
                columnPhone = new DataColumn("Phone", typeof(string), null, System.Data.MappingType.Element);
                Columns.Add(columnPhone);
                columnEmail = new DataColumn("Email", typeof(string), null, System.Data.MappingType.Element);
                Columns.Add(columnEmail);
            }

            public lamesa1Row Newlamesa1Row()
            {
                return (lamesa1Row)NewRow();
            }

            protected override DataRow NewRowFromBuilder(DataRowBuilder builder)
            {
                return new lamesa1Row(builder);
            }

            protected override System.Type GetRowType()
            {
                return typeof(lamesa1Row);
            }

            protected override void OnRowChanged(DataRowChangeEventArgs e)
            {
                base.OnRowChanged(e);
                if (this.lamesa1RowChanged != null)
                    this.lamesa1RowChanged(this, new lamesa1RowChangeEvent((lamesa1Row)e.Row, e.Action));
            }

            protected override void OnRowChanging(DataRowChangeEventArgs e)
            {
                base.OnRowChanging(e);
                if (this.lamesa1RowChanging != null)
                    this.lamesa1RowChanging(this, new lamesa1RowChangeEvent((lamesa1Row)e.Row, e.Action));
            }

            protected override void OnRowDeleted(DataRowChangeEventArgs e)
            {
                base.OnRowDeleted(e);
                if (this.lamesa1RowDeleted != null)
                    this.lamesa1RowDeleted(this, new lamesa1RowChangeEvent((lamesa1Row)e.Row, e.Action));
            }

            protected override void OnRowDeleting(DataRowChangeEventArgs e)
            {
                base.OnRowDeleting(e);
                if (this.lamesa1RowDeleting != null)
                    this.lamesa1RowDeleting(this, new lamesa1RowChangeEvent((lamesa1Row)e.Row, e.Action));
            }

            public void Removelamesa1Row(lamesa1Row row)
            {
                Rows.Remove(row);
            }
        }

        [DebuggerStepThrough()]
        public class lamesa1Row : DataRow
        {
            private lamesa1DataTable tablelamesa1;

            internal lamesa1Row(DataRowBuilder rb) : base(rb)
            {
                tablelamesa1 = (lamesa1DataTable)Table;
            }

            public string CustomerID
            {
                get
                {
                    try
                    {
                        return (string)this[tablelamesa1.CustomerIDColumn];
                    }
                    catch (InvalidCastException e)
                    {
                        throw new StrongTypingException("Cannot get value because it is DBNull.", e);
                    }
                }
                set
                {
                    this[tablelamesa1.CustomerIDColumn] = value;
                }
            }

            public string FirstName
            {
                get
                {
                    try
                    {
                        return (string)this[tablelamesa1.FirstNameColumn];
                    }
                    catch (InvalidCastException e)
                    {
                        throw new StrongTypingException("Cannot get value because it is DBNull.", e);
                    }
                }
                set
                {
                    this[tablelamesa1.FirstNameColumn] = value;
                }
            }

            public string LastName
            {
                get
                {
                    try
                    {
                        return (string)this[tablelamesa1.LastNameColumn];
                    }
                    catch (InvalidCastException e)
                    {
                        throw new StrongTypingException("Cannot get value because it is DBNull.", e);
                    }
                }
                set
                {
                    this[tablelamesa1.LastNameColumn] = value;
                }
            }

            public string Address
            {
                get
                {
                    try
                    {
                        return (string)this[tablelamesa1.AddressColumn];
                    }
                    catch (InvalidCastException e)
                    {
                        throw new StrongTypingException("Cannot get value because it is DBNull.", e);
                    }
                }
                set
                {
                    this[tablelamesa1.AddressColumn] = value;
                }
            }

            public string City
            {
                get
                {
                    try
                    {
                        return (string)this[tablelamesa1.CityColumn];
                    }
                    catch (InvalidCastException e)
                    {
                        throw new StrongTypingException("Cannot get value because it is DBNull.", e);
                    }
                }
                set
                {
                    this[tablelamesa1.CityColumn] = value;
                }
            }

            public string Phone
            {
                get
                {
                    try
                    {
                        return (string)this[tablelamesa1.PhoneColumn];
                    }
                    catch (InvalidCastException e)
                    {
                        throw new StrongTypingException("Cannot get value because it is DBNull.", e);
                    }
                }
                set
                {
                    this[tablelamesa1.PhoneColumn] = value;
                }
            }

            public string Email
            {
                get
                {
                    try
                    {
                        return (string)this[tablelamesa1.EmailColumn];
                    }
                    catch (InvalidCastException e)
                    {
                        throw new StrongTypingException("Cannot get value because it is DBNull.", e);
                    }
                }
                set
                {
                    this[tablelamesa1.EmailColumn] = value;
                }
            }

            public bool IsCustomerIDNull()
            {
                return IsNull(tablelamesa1.CustomerIDColumn);
            }

            public void SetCustomerIDNull()
            {
                this[tablelamesa1.CustomerIDColumn] = System.Convert.DBNull;
            }

            public bool IsFirstNameNull()
            {
                return IsNull(tablelamesa1.FirstNameColumn);
            }

            public void SetFirstNameNull()
            {
                this[tablelamesa1.FirstNameColumn] = System.Convert.DBNull;
            }

            public bool IsLastNameNull()
            {
                return IsNull(tablelamesa1.LastNameColumn);
            }

            public void SetLastNameNull()
            {
                this[tablelamesa1.LastNameColumn] = System.Convert.DBNull;
            }

            public bool IsAddressNull()
            {
                return IsNull(tablelamesa1.AddressColumn);
            }

            public void SetAddressNull()
            {
                this[tablelamesa1.AddressColumn] = System.Convert.DBNull;
            }

            public bool IsCityNull()
            {
                return IsNull(tablelamesa1.CityColumn);
            }

            public void SetCityNull()
            {
                this[tablelamesa1.CityColumn] = System.Convert.DBNull;
            }

            public bool IsPhoneNull()
            {
                return IsNull(tablelamesa1.PhoneColumn);
            }

            public void SetPhoneNull()
            {
                this[tablelamesa1.PhoneColumn] = System.Convert.DBNull;
            }

            public bool IsEmailNull()
            {
                return IsNull(tablelamesa1.EmailColumn);
            }

            public void SetEmailNull()
            {
                this[tablelamesa1.EmailColumn] = System.Convert.DBNull;
            }
        }

        [DebuggerStepThrough()]
        public class lamesa1RowChangeEvent : System.EventArgs
        {
            private lamesa1Row eventRow;
            private DataRowAction eventAction;

            public lamesa1RowChangeEvent(lamesa1Row row, DataRowAction action)
            {
                eventRow = row;
                eventAction = action;
            }

            public lamesa1Row Row
            {
                get
                {
                    return eventRow;
                }
            }

            public DataRowAction Action
            {
                get
                {
                    return eventAction;
                }
            }
        }
        public delegate void lamesa1RowChangeEventHandler(object sender, lamesa1RowChangeEvent e);
    }
}
