using System;
using System.IO;
using System.IO.Pipes;
using System.Text;
using System.Threading;
using System.Threading.Tasks;
using AccCommExport;
using Xunit;

namespace AccCommExport.Tests
{
    public class AccCommExportTests
    {
        // One request on a suite pipe: says "I am <pipe>", reads the request, answers reply.
        private static Task<string> ServeOnce(string pipeName, string hello, string reply)
        {
            // The pipe is created here, outside Task.Run, so it exists as soon as ServeOnce
            // returns and the client under test can connect.
            var server = new NamedPipeServerStream(pipeName, PipeDirection.InOut, 1);
            return Task.Run(() =>
            {
                using (server)
                {
                    server.WaitForConnection();
                    Write(server, hello);
                    // With any other greeting the client is expected to give up, so nothing is
                    // read or answered and the task returns "".
                    string request = hello == "I am " + pipeName ? Read(server) : "";
                    if (request.Length > 0) Write(server, reply);
                    return request;
                }
            });
        }

        private static void Write(Stream s, string text)
        {
            byte[] b = Encoding.Unicode.GetBytes(text);
            // For example "OK" is 4 bytes in UTF-16, so the bytes 0 and 4 precede it.
            s.WriteByte((byte)(b.Length / 256));
            s.WriteByte((byte)(b.Length & 255));
            s.Write(b, 0, b.Length);
            s.Flush();
        }

        private static string Read(Stream s)
        {
            int n = s.ReadByte() * 256 + s.ReadByte();
            byte[] b = new byte[n];
            // Read may return fewer bytes than asked, so the loop keeps reading until all n bytes
            // have arrived.
            for (int got = 0; got < n;) got += s.Read(b, got, n - got);
            return Encoding.Unicode.GetString(b);
        }

        [Fact]
        public void ShellExecuteOpen_StartsProgramWithParamsInWorkingDirectory()
        {
            string dir = Path.Combine(Path.GetTempPath(), "acce-" + Guid.NewGuid().ToString("N"));
            Directory.CreateDirectory(dir);
            try
            {
                // touch creates opened.txt only in the process's working directory, so the file
                // appearing in dir shows that both the parameter and the directory were passed.
                Assert.Equal(0, AccCommModule.ShellExecuteOpen("touch", "opened.txt", dir, true, 500));
                // The started process may still be running when the call returns, so the test
                // waits up to 5 seconds for the file.
                SpinWait.SpinUntil(() => File.Exists(Path.Combine(dir, "opened.txt")), 5000);
                Assert.True(File.Exists(Path.Combine(dir, "opened.txt")));
            }
            finally
            {
                Directory.Delete(dir, true);
            }
        }

        [Fact]
        public void ShellApp_ReportsBlankAndMissingFile()
        {
            var blank = new ShellApp { FileName = " " };
            Assert.Equal(-101, blank.ShellExecuteOpen());
            Assert.Equal("Unable to launch the file. FileName is blank.", blank.ErrorDescription);

            var missing = new ShellApp { FileName = "/no/such/program.exe" };
            Assert.Equal(-364, missing.ShellExecuteOpen());
            Assert.StartsWith("Unable to launch file: /no/such/program.exe", missing.ErrorDescription);
        }

        [Fact]
        public void FindApp_UnknownProgramGivesOne()
        {
            Assert.Equal(1, AccCommModule.FindAppByExe("no-such-program.exe", false));
            Assert.Equal(1, AccCommModule.FindAppByTitle("no such window title 7f3a", false));
        }

        [Fact]
        public void ExecuteCommandAPI_ReturnsPhoneBookReply()
        {
            // The test expects the connect-to name OAPBServer to reach the pipe oapipepb.
            Task<string> server = ServeOnce("oapipepb", "I am oapipepb", "OK:Jane Doe");
            Assert.Equal("OK:Jane Doe", AccCommModule.ExecuteCommandAPI("OAPBServer", "msword", "NAME FIRST:1"));
            Assert.EndsWith(":msword:api:NAME FIRST:1", server.Result);
            Assert.StartsWith("\0", server.Result);
        }

        [Fact]
        public void ExecuteCommand_ErrorPaths()
        {
            // No server listens on this pipe, so the connection fails.
            Assert.StartsWith("ERROR:Unable to connect to the server oaadminserver.",
                AccCommModule.ExecuteCommand("oaadminserver", "msword", "x", "message"));
            Assert.Equal("ERROR:ConnectTo value is missing.", AccCommModule.ExecuteCommand("", "msword", "x", "api"));
            Assert.Equal("ERROR:Sender value is missing.", AccCommModule.ExecuteCommand("oacalserver", "", "x", "api"));

            // The wrong greeting makes ExecuteCommandAPI report that it cannot verify the server.
            // The Wait lets the serving task finish before the test ends.
            Task<string> server = ServeOnce("oapipecst", "I am someone else", "");
            Assert.Equal("ERROR:Unable to verify the server oacstserver.", AccCommModule.ExecuteCommandAPI("oacstserver", "msword", "x"));
            server.Wait(5000);
        }

        [Fact]
        public void ExportMe_Calls()
        {
            Assert.Equal(5, ExportMe.TestMe(1, 2));
            Assert.Equal(3, ExportMe.TestExport(1, 2));
            Assert.Equal("ab", ExportMe.sTestExport("a", "b"));
        }
    }
}
