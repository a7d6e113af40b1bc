using System;
using System.Collections.Generic;
using System.Data;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using Infragistics.Win.UltraWinChart;
using Infragistics.Win.UltraWinEditors;
using ScreenSaver;
using Xunit;

namespace Tests
{
    public class ScreenSaverTests
    {
        [Fact]
        public void ParsesTwoSummariesInTurn()
        {
            // Starting at index 3 skips the first three lines; as the assertions read it, each
            // summary gives a type, a name, a row count, a header line and rows in which each
            // value is followed by its column name, so "4,Count,alice,User" becomes the row 4,
            // alice.
            string[] lines = { "2", "Payroll opened", "Top readers",
                "2", "Payroll opened", "2", "User", "4,Count,alice,User", "1,Count,bob,User",
                "1", "Top readers", "1", "User,File", "7,Count,carol,User,/a.doc,File" };
            int index = 3;
            SummaryResults alert = new SummaryResults(lines, ref index);
            SummaryResults readers = new SummaryResults(lines, ref index);

            Assert.Equal(lines.Length, index);
            Assert.Equal(2, alert.m_summaryType);
            Assert.Equal("Payroll opened", alert.m_alertName);
            Assert.Equal(new object[] { 4, "alice", 1, "bob" }, alert.m_data.Rows.Cast<DataRow>().SelectMany(r => r.ItemArray));
            Assert.Equal(1, readers.m_summaryType);
            Assert.Equal(new object[] { 7, "carol", "/a.doc" }, readers.m_data.Rows[0].ItemArray);
        }

        [Fact]
        public void AMalformedSummaryThrowsPastTheLinesItRead()
        {
            // "many" sits where the row count goes, so parsing fails on the third line, and the
            // index is expected just past it.
            string[] lines = { "2", "Payroll opened", "many", "User" };
            int index = 0;
            Assert.Throws<FormatException>(() => new SummaryResults(lines, ref index));
            // The form goes on parsing from here, so the index must have moved on.
            Assert.Equal(3, index);
        }

        [Theory]
        [InlineData(0)]
        [InlineData(1)]
        [InlineData(2)]
        public void ChartsTheAlertSummariesThatTheServicePublishes(int alerts)
        {
            string[] names = { "Payroll opened", "Executables renamed" };
            string data = TestSupport.NewTempFolder();
            File.WriteAllText(Path.Combine(data, "Rules.txt"),
                "[Rule]\nRuleName=Payroll opened\nAlertID=101\n[Rule]\nRuleName=Executables renamed\nAlertID=202\n");
            List<string> records = new List<string> { "userName\talertID", "frank\t0" };
            // Summary i uses alert id 101 for i=0 and 202 for i=1, matching the two rules, with
            // bob once and alice twice, which gives the expected counts 2 and 1; frank's alert 0
            // record matches neither rule.
            for (int i = 0; i < alerts; i++)
                records.AddRange(new[] { "bob\t" + (101 + 101 * i), "alice\t" + (101 + 101 * i), "alice\t" + (101 + 101 * i) });
            File.WriteAllLines(Path.Combine(data, "AuditRecords.txt"), records);

            using (new ServiceStandIn(data))
            using (ScreenSaverForm form = new ScreenSaverForm(0))
            {
                form.Show();
                typeof(ScreenSaverForm).GetMethod("tmRefreshCharts_Tick", BindingFlags.NonPublic | BindingFlags.Instance)
                    .Invoke(form, new object[] { null, EventArgs.Empty });
                Application.DoEvents();

                List<UltraChart> charts = form.Controls.OfType<UltraChart>().Where(c => c.Visible).ToList();
                Assert.Equal(names.Take(alerts), charts.Select(c => c.TitleTop.Text));
                foreach (UltraChart chart in charts)
                    Assert.Equal(new object[] { 2, 1 }, ((DataTable)chart.DataSource).Rows.Cast<DataRow>().Select(r => r["Count"]));
                Assert.Equal(alerts == 0, form.Controls.OfType<UltraPictureBox>().Single().Visible);

                // A key press ends it: on a chart, which takes the focus, or else on the form.
                Control target = charts.Count > 0 ? charts[0] : (Control)form;
                // OnKeyUp and OnKeyDown are protected on Control, so they are invoked through
                // reflection.
                typeof(Control).GetMethod(charts.Count > 0 ? "OnKeyUp" : "OnKeyDown", BindingFlags.NonPublic | BindingFlags.Instance)
                    .Invoke(target, new object[] { new KeyEventArgs(Keys.Space) });
                Assert.True(form.IsDisposed);
            }
        }
    }
}
