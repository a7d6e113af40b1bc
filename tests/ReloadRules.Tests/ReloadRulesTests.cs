/*
 * Runs the rule reloading program as a separate process and checks its printed output in four
 * cases: a readable rule file, a rule path that is a folder, a line outside any rule section, and
 * no service at all.
 */
using System.IO;
using Xunit;

namespace Tests
{
    public class ReloadRulesTests
    {
        [Fact]
        public void ReloadsTheServiceRules()
        {
            using (var service = new ServiceStandIn())
            {
                File.WriteAllText(Path.Combine(service.DataFolder, "Rules.txt"), "[Rule]\nRuleName=Audit documents\n");
                string output = TestSupport.Run("ReloadRules.exe");
                Assert.Contains("Connecting to FileSure Service", output);
                Assert.Contains("Rules loaded.", output);
            }
        }

        [Fact]
        public void ReportsRulesThatCanNotBeRead()
        {
            using (var service = new ServiceStandIn())
            {
                // A folder named Rules.txt makes the file unreadable without depending on file
                // permissions.
                Directory.CreateDirectory(Path.Combine(service.DataFolder, "Rules.txt"));
                Assert.Contains("Rules NOT loaded.", TestSupport.Run("ReloadRules.exe"));
            }
        }

        [Fact]
        public void ReportsRulesThatDoNotParse()
        {
            using (var service = new ServiceStandIn())
            {
                File.WriteAllText(Path.Combine(service.DataFolder, "Rules.txt"), "RuleName=outside any rule\n");
                Assert.Contains("Rules NOT loaded.", TestSupport.Run("ReloadRules.exe"));
            }
        }

        [Fact]
        public void SaysWhyItCouldNotConnect()
        {
            string output = TestSupport.Run("ReloadRules.exe");
            Assert.Contains("Failed to connect to FileSure Service", output);
            Assert.Contains("Unable to connect to the FileSure service on 127.0.0.1", output);
        }
    }
}
