using System;
using System.Diagnostics;
using System.IO;
using DAO;

namespace DAO.Tests
{
    /// <summary>
    /// Test helper: runs the server stand-in (stubs/Server, Server.exe in this output folder) as a separate process
    /// on the port of this project's hostIp, serving files from a folder of its own; Dispose stops it.
    /// </summary>
    public sealed class ServerProcess : IDisposable
    {
        private readonly Process process;

        public string FileFolder { get; private set; }

        public ServerProcess()
        {
            string hostIp = ConfManager.getValByName("hostIp");
            string port = hostIp.Substring(hostIp.LastIndexOf(':') + 1);
            FileFolder = Path.Combine(Path.GetTempPath(), "dao-tests-" + Guid.NewGuid().ToString("N"));
            Directory.CreateDirectory(FileFolder);

            string server = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Server.exe");
            string arguments = "--port " + port + " --files \"" + FileFolder + "\"";
            bool mono = Type.GetType("Mono.Runtime") != null;
            ProcessStartInfo start = new ProcessStartInfo(mono ? "mono" : server, mono ? "\"" + server + "\" " + arguments : arguments);
            start.UseShellExecute = false;
            start.RedirectStandardOutput = true;
            start.RedirectStandardError = true;
            process = Process.Start(start);

            // the server prints one line once it listens; a port in use ends it with an error instead
            string line = process.StandardOutput.ReadLine();
            if (line == null || !line.StartsWith("listening"))
            {
                string error = process.StandardError.ReadToEnd();
                Dispose();
                throw new InvalidOperationException("server stand-in did not start on port " + port + ": " + error);
            }
            process.StandardOutput.ReadToEndAsync();
            process.StandardError.ReadToEndAsync();
        }

        public void Dispose()
        {
            if (!process.HasExited)
            {
                process.Kill();
            }
            process.WaitForExit();
            process.Dispose();
            if (Directory.Exists(FileFolder))
            {
                Directory.Delete(FileFolder, true);
            }
        }
    }
}
