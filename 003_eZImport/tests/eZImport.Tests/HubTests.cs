/*
 * Drives the main window, dlgSelectImportType, directly. One test checks which import types its
 * combo box offers for an online company and for a desktop one. The other checks that demo mode
 * stops an import of seven invoices after five. Data, Click, Cells, Company and OpenFromHub come
 * from DesktopSalesAndNamesTests through the static using.
 */
using System;
using System.IO;
using System.Linq;
using System.Windows.Forms;
using Xunit;
using static eZImport.Tests.DesktopSalesAndNamesTests;

namespace eZImport.Tests
{
    /// <summary>The main window's part of the jobs that the other test classes do not take.</summary>
    public class HubTests
    {
        [Fact]
        public void ImportTypes_AnOnlineCompanyIsOfferedNoSalesOrderOrOtherName_TheDesktopOneIs()
        {
            Setup.Program();
            var hub = new dlgSelectImportType();
            hub.Show();
            var types = (ComboBox)hub.Controls.Find("cboImportType", true)[0];
            // Re-read on every call, because switching the company kind refills the combo box.
            Func<string[]> offered = () => types.Items.Cast<object>().Select(t => t.ToString()).ToArray();

            // "Other Name" is chosen first so that switching to online must drop a selection that
            // is no longer offered; the selection is expected to fall back to "Invoice".
            types.SelectedIndex = types.FindStringExact("Other Name");
            ((RadioButton)hub.Controls.Find("rbOnline", true)[0]).Checked = true;
            Assert.DoesNotContain("Sales Order", offered());
            Assert.DoesNotContain("Other Name", offered());
            Assert.Equal("Invoice", types.Text);

            // A type offered for both kinds, here "Vendor", stays selected when the kind switches
            // back to desktop.
            types.SelectedIndex = types.FindStringExact("Vendor");
            ((RadioButton)hub.Controls.Find("rbDesktop", true)[0]).Checked = true;
            Assert.Contains("Sales Order", offered());
            Assert.Contains("Other Name", offered());
            Assert.Equal("Vendor", types.Text);
        }

        [Fact]
        public void InDemoMode_TheLimitDialogStopsTheSixthImport()
        {
            // Through Setup.Program, demo: true sets Program.IsDemo and resets DemoImports to 0
            // before the desktop company connects.
            Setup.DesktopCompany(demo: true);
            Data("sales.map", "sales.map_il", "sales.map_cu");
            string file = Path.Combine(Setup.Folder, "seven-invoices.csv");
            // A header and seven invoices, D-1 to D-7, each with a single Widget line, which is
            // two more than the demo allows.
            File.WriteAllLines(file, new[] { "Number,Customer,Date,Item,Qty,Rate,Ship Item,Shipping,Tax Item,Tax,Discount Item,Discount,City,Location" }
                .Concat(Enumerable.Range(1, 7).Select(n => $"D-{n},Acme Corporation,2024-03-05,Widget,1,10.00,Shipping,5.00,State Tax,0.72,,,Springfield,")));
            ReviewForm screen = OpenFromHub("Invoice", file, Path.Combine(Setup.Folder, "sales.map"));

            int shown = 0;
            // A WinForms timer ticks on the UI thread while the import runs, so it can find and
            // close each limit dialog; shown counts how many appeared.
            var closer = new Timer { Interval = 100 };
            closer.Tick += (s, e) =>
            {
                foreach (Form limit in Application.OpenForms.OfType<dlgDemoImportLimit>().ToList())
                {
                    shown++;
                    Click(limit, "btnClose");
                }
            };
            closer.Start();
            Click(screen, "btnImport");
            closer.Stop();

            // One dialog, five rows marked Imported and five InvoiceRet in the company: the sixth
            // and seventh invoices are not posted, and demo mode stays on.
            Assert.Equal(1, shown);
            Assert.Equal(5, Program.DemoImports);
            Assert.True(Program.IsDemo);
            Assert.Equal(5, Cells(screen, "Status").Count(s => s == "Imported"));
            Assert.Equal(5, Company().Elements("InvoiceRet").Count());
        }
    }
}
