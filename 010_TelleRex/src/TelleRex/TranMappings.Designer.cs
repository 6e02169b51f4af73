//------------------------------------------------------------------------------
// Typed DataSet of the file mappings: ExcelCSVMapping (how a file's columns map to the
// accounting data items) and Mappings (file value -> accounting value).
//------------------------------------------------------------------------------

namespace TelleRex
{
    using System;
    using System.Data;

    [Serializable]
    [System.ComponentModel.DesignerCategory("code")]
    [System.Xml.Serialization.XmlRoot("TranMappings")]
    public partial class TranMappings : DataSet
    {
        private ExcelCSVMappingDataTable tableExcelCSVMapping;
        private MappingsDataTable tableMappings;

        public TranMappings()
        {
            this.DataSetName = "TranMappings";
            this.tableExcelCSVMapping = new ExcelCSVMappingDataTable();
            this.Tables.Add(this.tableExcelCSVMapping);
            this.tableMappings = new MappingsDataTable();
            this.Tables.Add(this.tableMappings);
        }

        public ExcelCSVMappingDataTable ExcelCSVMapping
        {
            get { return this.tableExcelCSVMapping; }
        }

        public MappingsDataTable Mappings
        {
            get { return this.tableMappings; }
        }

        [Serializable]
        public partial class ExcelCSVMappingDataTable : TypedTableBase<ExcelCSVMappingRow>
        {
            public ExcelCSVMappingDataTable()
            {
                this.TableName = "ExcelCSVMapping";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public ExcelCSVMappingRow this[int index]
            {
                get { return (ExcelCSVMappingRow)this.Rows[index]; }
            }

            public void AddExcelCSVMappingRow(ExcelCSVMappingRow row)
            {
                this.Rows.Add(row);
            }

            public ExcelCSVMappingRow NewExcelCSVMappingRow()
            {
                return (ExcelCSVMappingRow)this.NewRow();
            }

            protected override DataTable CreateInstance()
            {
                return new ExcelCSVMappingDataTable();
            }

            private void InitClass()
            {
                this.AddColumn("DataItemName", typeof(string));
                this.AddColumn("ColumnHeading", typeof(string));
                this.AddColumn("ColumnName", typeof(string));
                this.AddColumn("DataType", typeof(string));
                this.AddColumn("Value", typeof(string));
                this.AddColumn("MappingName", typeof(string));
                this.AddColumn("Separator", typeof(string));
                this.AddColumn("MaxLength", typeof(string));
                this.AddColumn("IsVisible", typeof(bool)).DefaultValue = true;
                this.AddColumn("IsList", typeof(bool)).DefaultValue = false;
                this.AddColumn("IsRequired", typeof(bool)).DefaultValue = false;
                this.AddColumn("ListName", typeof(string));
                this.AddColumn("ColumnFormat", typeof(string));
                this.AddColumn("OrderNumber", typeof(int));
            }

            private DataColumn AddColumn(string name, Type type)
            {
                DataColumn column = new DataColumn(name, type, null, MappingType.Element);
                this.Columns.Add(column);
                return column;
            }

            protected override DataRow NewRowFromBuilder(DataRowBuilder builder)
            {
                return new ExcelCSVMappingRow(builder);
            }

            protected override Type GetRowType()
            {
                return typeof(ExcelCSVMappingRow);
            }
        }

        [Serializable]
        public partial class MappingsDataTable : TypedTableBase<MappingsRow>
        {
            public MappingsDataTable()
            {
                this.TableName = "Mappings";
                this.BeginInit();
                this.Columns.Add(new DataColumn("InputValue", typeof(string), null, MappingType.Element));
                this.Columns.Add(new DataColumn("OutPutColumn", typeof(string), null, MappingType.Element));
                this.Columns.Add(new DataColumn("OutPutValue", typeof(string), null, MappingType.Element));
                this.EndInit();
            }

            public MappingsRow this[int index]
            {
                get { return (MappingsRow)this.Rows[index]; }
            }

            public void AddMappingsRow(MappingsRow row)
            {
                this.Rows.Add(row);
            }

            public MappingsRow NewMappingsRow()
            {
                return (MappingsRow)this.NewRow();
            }

            protected override DataTable CreateInstance()
            {
                return new MappingsDataTable();
            }

            protected override DataRow NewRowFromBuilder(DataRowBuilder builder)
            {
                return new MappingsRow(builder);
            }

            protected override Type GetRowType()
            {
                return typeof(MappingsRow);
            }
        }

        public partial class ExcelCSVMappingRow : DataRow
        {
            internal ExcelCSVMappingRow(DataRowBuilder rb) : base(rb)
            {
            }

            private string Text(string column)
            {
                return this.IsNull(column) ? string.Empty : (string)this[column];
            }

            public string DataItemName { get { return Text("DataItemName"); } set { this["DataItemName"] = value; } }
            public string ColumnHeading { get { return Text("ColumnHeading"); } set { this["ColumnHeading"] = value; } }
            public string ColumnName { get { return Text("ColumnName"); } set { this["ColumnName"] = value; } }
            public string DataType { get { return Text("DataType"); } set { this["DataType"] = value; } }
            public string Value { get { return Text("Value"); } set { this["Value"] = value; } }
            public string MappingName { get { return Text("MappingName"); } set { this["MappingName"] = value; } }
            public string Separator { get { return Text("Separator"); } set { this["Separator"] = value; } }
            public string MaxLength { get { return Text("MaxLength"); } set { this["MaxLength"] = value; } }
            public string ListName { get { return Text("ListName"); } set { this["ListName"] = value; } }
            public string ColumnFormat { get { return Text("ColumnFormat"); } set { this["ColumnFormat"] = value; } }
            public bool IsVisible { get { return !this.IsNull("IsVisible") && (bool)this["IsVisible"]; } set { this["IsVisible"] = value; } }
            public bool IsList { get { return !this.IsNull("IsList") && (bool)this["IsList"]; } set { this["IsList"] = value; } }
            public bool IsRequired { get { return !this.IsNull("IsRequired") && (bool)this["IsRequired"]; } set { this["IsRequired"] = value; } }
            public int OrderNumber { get { return this.IsNull("OrderNumber") ? 0 : (int)this["OrderNumber"]; } set { this["OrderNumber"] = value; } }
        }

        public partial class MappingsRow : DataRow
        {
            internal MappingsRow(DataRowBuilder rb) : base(rb)
            {
            }

            private string Text(string column)
            {
                return this.IsNull(column) ? string.Empty : (string)this[column];
            }

            public string InputValue { get { return Text("InputValue"); } set { this["InputValue"] = value; } }
            public string OutPutColumn { get { return Text("OutPutColumn"); } set { this["OutPutColumn"] = value; } }
            public string OutPutValue { get { return Text("OutPutValue"); } set { this["OutPutValue"] = value; } }
        }
    }
}
