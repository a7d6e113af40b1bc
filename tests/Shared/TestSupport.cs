/*
 * Shared helpers for all test assemblies: fresh temporary folders, and running a program from the
 * output folder under Mono while capturing its output. ServiceStandIn starts the service program
 * on a data folder and waits until it prints a line containing "listening". The assembly attribute
 * turns off parallel runs, so tests that share the loopback service, pipe names and static state
 * do not run at once.
 */
using System;
using System.Diagnostics;
using System.IO;
using System.Threading;
using Xunit;

[assembly: CollectionBehavior(DisableTestParallelization = true)]

namespace Tests
{
    /// <summary>Runs the product's programs and the service stand-in from the test's output folder.</summary>
    public static class TestSupport
    {
        public static string BinFolder
        {
            get { return AppDomain.CurrentDomain.BaseDirectory; }
        }

        public static string NewTempFolder()
        {
            // A GUID in "N" form keeps names unique, so each call gets its own folder.
            string folder = Path.Combine(Path.GetTempPath(), "fstest-" + Guid.NewGuid().ToString("N"));
            Directory.CreateDirectory(folder);
            return folder;
        }

        /// <summary>Runs a program of the output folder under Mono and returns what it printed.</summary>
        public static string Run(string exe, string arguments, out int exitCode, int timeoutMs = 60000)
        {
            var info = new ProcessStartInfo("mono", "\"" + Path.Combine(BinFolder, exe) + "\" " + arguments)
            {
                UseShellExecute = false,
                RedirectStandardOutput = true,
                RedirectStandardError = true,
                RedirectStandardInput = true,
            };
            info.EnvironmentVariables["MONO_IOMAP"] = "all";
            using (var process = Process.Start(info))
            {
                // Closing standard input gives any read of it an end of input instead of a wait.
                process.StandardInput.Close();
                // Standard error is read asynchronously while standard output is read to the end,
                // so neither pipe can fill and stall the child.
                var error = process.StandardError.ReadToEndAsync();
                string output = process.StandardOutput.ReadToEnd();
                if (!process.WaitForExit(timeoutMs))
                {
                    process.Kill();
                    throw new TimeoutException(exe + " did not end");
                }
                exitCode = process.ExitCode;
                return output + error.Result;
            }
        }

        public static string Run(string exe, string arguments = "")
        {
            return Run(exe, arguments, out int _);
        }
    }

    /// <summary>The service stand-in, running in its own process on a data folder of the test's.</summary>
    public sealed class ServiceStandIn : IDisposable
    {
        private readonly Process m_process;
        public readonly string DataFolder;

        public ServiceStandIn(string dataFolder = null)
        {
            DataFolder = dataFolder ?? TestSupport.NewTempFolder();
            var info = new ProcessStartInfo("mono", "\"" + Path.Combine(TestSupport.BinFolder, "FileSureService.exe") + "\" \"" + DataFolder + "\"")
            {
                UseShellExecute = false,
                RedirectStandardOutput = true,
            };
            m_process = Process.Start(info);
            string line;
            // Reads lines until one contains "listening"; null means the process closed its output
            // first.
            while ((line = m_process.StandardOutput.ReadLine()) != null && !line.Contains("listening"))
            {
            }
            if (line == null)
                throw new InvalidOperationException("The service stand-in did not start");
            new Thread(() => m_process.StandardOutput.ReadToEnd()) { IsBackground = true }.Start();
        }

        public void Dispose()
        {
            if (!m_process.HasExited)
                m_process.Kill();
            m_process.WaitForExit();
            m_process.Dispose();
        }
    }
}
