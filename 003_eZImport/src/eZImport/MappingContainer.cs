/*
 * Builds the working state for importing a file by loading the user's mapping from the given file
 * and a template mapping picked by data type, subtype and the isQBO flag from a folder beside the
 * entry assembly. From the template it gathers the required column headings into one
 * comma-separated string. It then reads a spreadsheet or CSV sample and turns it into a table with
 * one row per sample column. The constructor runs these steps in a fixed order: the template must
 * load before required fields are gathered, and the sample must load before the mapping table is
 * built.
 */
using System;
using System.Data;
using System.IO;
using System.Reflection;
using AcctingBaseClass;
using TelleRex;

using AcctingBaseClass.AcctSoftCommon;

namespace eZImport
{
    public class MappingContainer
    {
        public FileDataMapping DataMapping;
        public FileDataMapping TemplateMapping;
        public AccountingDataTypes MappingType;
        public AccountingDataTypes SubMappingType;
        public DataTable MappingTable;
        public DataTable SampleFile;
        /// <summary>
        /// Comma-joined ColumnHeading values of template rows flagged IsRequired, such as "A,B", or
        /// empty when no row is required.
        /// </summary>
        public string RequiredFields;

        public MappingContainer(string filename, AccountingDataTypes mappingtype,  string samplefilename, AccountingDataTypes subMappingType, bool isQBO)
        {
            this.DataMapping = new FileDataMapping(filename);
            String mappingfilename = String.Empty;
            RequiredFields = string.Empty;
            string mappingText = EnumHelper<AccountingDataTypes>.GetFileAbbreviation(mappingtype.ToString());
            string subTypeText = EnumHelper<AccountingDataTypes>.GetFileAbbreviation(subMappingType.ToString());
            
            // The template path is the entry assembly's folder plus qboMappings or Mappings, then
            // "Selbemex_Template.ztm_" and the type's abbreviation; when the subtype differs, "_"
            // and the subtype abbreviation follow, so abbreviations X and Y give
            // "Selbemex_Template.ztm_X_Y".
            if (isQBO)
            {
                if (mappingtype == subMappingType)
                    mappingfilename = System.IO.Path.GetDirectoryName(Assembly.GetEntryAssembly().Location) + @"\qboMappings\" + "Selbemex_Template.ztm_" + mappingText;
                else
                    mappingfilename = System.IO.Path.GetDirectoryName(Assembly.GetEntryAssembly().Location) + @"\qboMappings\" + "Selbemex_Template.ztm_" + EnumHelper<AccountingDataTypes>.GetFileAbbreviation(mappingtype.ToString()) + "_" + subTypeText;
            }
            else
            {
                if (mappingtype == subMappingType)
                    mappingfilename = System.IO.Path.GetDirectoryName(Assembly.GetEntryAssembly().Location) + @"\Mappings\" + "Selbemex_Template.ztm_" + mappingText;
                else
                {
                    mappingfilename = System.IO.Path.GetDirectoryName(Assembly.GetEntryAssembly().Location) + @"\Mappings\" + "Selbemex_Template.ztm_" + EnumHelper<AccountingDataTypes>.GetFileAbbreviation(mappingtype.ToString())  + "_" + subTypeText;
                }
            }

            this.TemplateMapping = new FileDataMapping(mappingfilename);

            // Compile list of all required fields for this mapping
            DataView dv = new DataView(TemplateMapping.FileMappings);
            // DataView filter expression that keeps only template rows whose IsRequired column is
            // true.
            dv.RowFilter = "IsRequired=True";
            foreach (DataRowView dr in dv)
            {
                // Every heading gets a leading comma, so two headings A and B build ",A,B".
                RequiredFields = RequiredFields + "," + dr["ColumnHeading"];
            }
            // Drops the first comma, turning ",A,B" into "A,B"; the length check keeps
            // Substring(1) from being called on an empty string.
            if (RequiredFields.Length > 0)
                RequiredFields = RequiredFields.Substring(1);

            MappingType = mappingtype;
            SubMappingType = subMappingType;
            // The extension is upper-cased so ".xlsx" and ".XLSX" both match the same case.
            switch (System.IO.Path.GetExtension(samplefilename).ToUpper())
            {
                case ".XLS":
                case ".XLSX":
                    this.SampleFile = ExcelFileReader.CreateTable(samplefilename, false);
                    break;
                case ".CSV":
                    this.SampleFile = CSVFileReader.CreateTable(samplefilename, false);
                    break;
            }
            // The sample table's first row is read as the header row here.
            this.MappingTable = CreateMappingTable(TemplateMapping, SampleFile, true);
        }

        /// <summary>
        /// Returns one row per sample column, with QBObject, Value and Separator left blank,
        /// ColumnNbr set to the column index, OrderNumber set to 1000 and IsAdded set to false.
        /// </summary>
        private DataTable CreateMappingTable(FileDataMapping mappingTemplate, DataTable sampleFile, bool hasHeader)
        {
            DataTable dt = new DataTable();
            dt.Columns.Add("QBObject", typeof(System.String));
            dt.Columns.Add("CSVHeader", typeof(System.String));
            dt.Columns.Add("Value", typeof(System.String));
            dt.Columns.Add("Separator", typeof(System.String));
            dt.Columns.Add("ColumnNbr", typeof(decimal));
            dt.Columns.Add("OrderNumber", typeof(int));
            dt.Columns.Add("Sample Row 0", typeof(System.String));
            dt.Columns.Add("Sample Row 1", typeof(System.String));
            dt.Columns.Add("Sample Row 2", typeof(System.String));
            dt.Columns.Add("Sample Row 3", typeof(System.String));
            dt.Columns.Add("IsAdded", typeof(bool));

            string cell = "";
            int row = hasHeader ? 1 : 0;
            string cell1 = "";
            string cell2 = "";
            string cell3 = "";
            string cellSearch = "";

            for (int i = 0; i < sampleFile.Columns.Count; i++)
            {
                // Row 0 fills both CSVHeader and Sample Row 0, so the sample needs at least one
                // row.
                cell = sampleFile.Rows[0][i].ToString();
                cellSearch = sampleFile.Rows[0][i].ToString();
                // Rows 1 to 3 fill only when they exist; a two-row sample leaves Sample Row 2 and
                // Sample Row 3 empty.
                cell1 = sampleFile.Rows.Count > 1 ? sampleFile.Rows[1][i].ToString() : "";
                cell2 = sampleFile.Rows.Count > 2 ? sampleFile.Rows[2][i].ToString() : "";
                cell3 = sampleFile.Rows.Count > 3 ? sampleFile.Rows[3][i].ToString() : "";
                dt.Rows.Add(new object[] { "", cell, "", "", i, 1000, cellSearch, cell1, cell2, cell3, false });
            }
            return dt;
        }
    }
}
