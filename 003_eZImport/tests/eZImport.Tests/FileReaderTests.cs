/*
 * Checks two steps that rewrite imported data. FileReaderBase.ReadDataFile turns a CSV into
 * DataTable rows according to a mapping table, and DataMappings.SetDataForMappings rewrites cell
 * values in place using rules saved as XML. Each test calls Setup.Program first, so the data
 * folder and the configuration exist before any file is written into that folder.
 */
using System;
using System.Data;
using System.IO;
using System.Linq;
using Xunit;

namespace eZImport.Tests
{
    /// <summary>
    /// The rules every import rests on: the file reader with its mapping, and the value mappings
    /// that rewrite the rows read.
    /// </summary>
    public class FileReaderTests
    {
        /// <summary>
        /// Builds a mapping table from pipe-separated rows of the form
        /// "name|type|column|value|mapping name". An empty type leaves DataType unset, and
        /// OrderNumber follows the order of the arguments. Every row needs five fields, or indexing
        /// f[4] throws.
        /// </summary>
        static TelleRex.TranMappings.ExcelCSVMappingDataTable Mapping(params string[] rows)
        {
            var mapping = new TelleRex.TranMappings.ExcelCSVMappingDataTable();
            for (int i = 0; i < rows.Length; i++)
            {
                string[] f = rows[i].Split('|');
                var row = mapping.NewExcelCSVMappingRow();
                row.DataItemName = f[0];
                // The Tax row below has an empty type, so its DataType stays unset.
                if (f[1].Length > 0) row.DataType = f[1];
                row.ColumnName = f[2];
                row.Value = f[3];
                row.MappingName = f[4];
                row.OrderNumber = i;
                mapping.AddExcelCSVMappingRow(row);
            }
            return mapping;
        }

        [Fact]
        public void SingleTaxLine_IsAddedOncePerTransaction()
        {
            Setup.Program();
            string file = Path.Combine(Setup.Folder, "tax-lines.csv");
            File.WriteAllLines(file, new[] { "Txn,Item,Amount,Tax", "1,Widget,50.00,4.00", "1,Gadget,20.00,4.00", "2,Widget,10.00,0.80" });
            // The HasHeader row uses column -1 with the value True. The Tax row has no type, reads
            // column 3, and carries "State Tax" under the SingleTaxLine mapping name.
            var mapping = Mapping("HasHeader|String|-1|True|HasHeader", "TxnID|String|0||", "ItemRef.FullName|String|1||",
                "Amount|Decimal|2||", "Tax||3|State Tax|SingleTaxLine");

            DataTable rows = new DataTable();
            FileReaderBase.ReadDataFile(file, ref rows, mapping);

            Assert.False(FileReaderBase.HasErrors, FileReaderBase.ErrorMessage);
            // Both rows of transaction 1 carry 4.00 tax, yet only one State Tax line appears,
            // right after the first row. Transaction 2 gets one State Tax line of 0.80 from its
            // only row.
            Assert.Equal(new[] { "1:Widget:50.00", "1:State Tax:4.00", "1:Gadget:20.00", "2:Widget:10.00", "2:State Tax:0.80" },
                rows.Rows.Cast<DataRow>().Select(r => r["TxnID"] + ":" + r["ItemRef.FullName"] + ":" + r["Amount"]));
        }

        /// <summary>LIKE ignores case, so a rule that only fixes the capitals still matches the rows it rewrote.</summary>
        [Fact]
        public void ValueMapping_WhoseOutputStillMatchesItsInput_RewritesEveryMatchingRow()
        {
            Setup.Program();
            var rules = new TelleRex.TranMappings.MappingsDataTable();
            // Per the expected result, this rule matches "acme" in CustomerRef.FullName and writes
            // "ACME" in its place.
            rules.Rows.Add("acme", "CustomerRef.FullName", "ACME");
            string file = Path.Combine(Setup.Folder, "customers.evretix_d");
            rules.WriteXml(file);
            DataTable rows = new DataTable();
            rows.Columns.Add("CustomerRef.FullName");
            foreach (string name in new[] { "Acme", "acme", "Delta Dental" }) rows.Rows.Add(name);

            // Reads the rules from the saved file and rewrites the table's rows in place.
            new DataMappings(file).SetDataForMappings(rows);

            // "Acme" and "acme" both become "ACME", and "Delta Dental" matches nothing, so it is
            // left as it is.
            Assert.Equal(new[] { "ACME", "ACME", "Delta Dental" }, rows.Rows.Cast<DataRow>().Select(r => (string)r[0]));
        }
    }
}
