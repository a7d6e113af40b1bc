using System;
using System.IO.Pipes;
using System.Text;
using System.Threading;
using Utility;
using Xunit;

namespace Tests
{
    public class TestEndpointTests
    {
        /// <summary>Serves the pipe on this machine, writing each message as the service does.</summary>
        private static Thread ServePipe(string name, params string[] messages)
        {
            // At most one server instance, so a second ServePipe with the same name while one is
            // open would throw.
            var server = new NamedPipeServerStream(name, PipeDirection.Out, 1);
            var thread = new Thread(() =>
            {
                using (server)
                {
                    server.WaitForConnection();
                    foreach (string message in messages)
                    {
                        byte[] body = Encoding.Unicode.GetBytes(message);
                        // The length prefix is the byte count, not the character count: "first"
                        // gives 10 bytes, written in the machine's byte order.
                        server.Write(BitConverter.GetBytes(body.Length), 0, 4);
                        server.Write(body, 0, body.Length);
                    }
                    server.Flush();
                    // The pause gives the client time to read before the server stream is
                    // disposed.
                    Thread.Sleep(500);
                }
            }) { IsBackground = true };
            thread.Start();
            return thread;
        }

        [Fact]
        public void ConnectsOverRemoting()
        {
            using (new ServiceStandIn())
                Assert.Contains("Connection successful via .Net Remoting", TestSupport.Run("TestEndpoint.exe", "localhost"));
        }

        [Fact]
        public void FallsBackToTheNamedPipe()
        {
            ServePipe("CDashboardSummary");
            string output = TestSupport.Run("TestEndpoint.exe", "localhost");
            Assert.Contains("Unable to connect to the FileSure service on localhost", output);
            Assert.Contains("Connection successful via named pipes", output);
        }

        [Fact]
        public void ReportsBothFailures()
        {
            string output = TestSupport.Run("TestEndpoint.exe", "localhost", out int exitCode);
            Assert.Contains(@"Named pipe: '\\localhost\pipe\CDashboardSummary' doesn't exist", output);
            Assert.Contains("Error: 'Unable to connect to the FileSure service on localhost", output);
            Assert.Equal(0, exitCode);
        }

        [Fact]
        public void ShowsUsageWithoutAMachine()
        {
            Assert.Contains("TestEndpoint MachineName", TestSupport.Run("TestEndpoint.exe"));
        }

        [Fact]
        public void PipeReaderReturnsTheMessagesInOrder()
        {
            string name = "fstest" + Guid.NewGuid().ToString("N");
            ServePipe(name, "first", "second", "third");
            var pipe = new ReadNamedPipe(@"\\.\pipe\" + name);
            var received = new System.Collections.Generic.List<string>();
            // Polls up to 50 times, 100 ms apart (about five seconds), until three messages have
            // been collected.
            for (int i = 0; i < 50 && received.Count < 3; i++)
            {
                received.AddRange(pipe.GetMessages(2));
                Thread.Sleep(100);
            }
            pipe.Close();
            Assert.Equal(new[] { "first", "second", "third" }, received);
        }
    }
}
