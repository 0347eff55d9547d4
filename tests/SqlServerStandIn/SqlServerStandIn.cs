// Test helper: starts the SQL Server stand-in (stubs/SqlServer, run on the .NET SDK) on a free port
// with a fresh database filled from db/*.sql, and stops it on Dispose.
using System;
using System.Data.SqlClient;
using System.Diagnostics;
using System.IO;
using System.Net;
using System.Net.Sockets;
using System.Text;
using System.Threading;

namespace Privenex.Tests
{
    /// <summary>
    /// Owns one child process and its temporary data file: Start launches it and waits for its
    /// port, Dispose kills it and removes the files. Port and ConnectionString are set only in
    /// Start.
    /// </summary>
    public sealed class SqlServerStandIn : IDisposable
    {
        Process process; string dataFile;
        public int Port { get; private set; }
        public string ConnectionString { get; private set; }

        /// <summary>The checkout holding Privenex.sln, found above the test assembly (its original place, not a shadow copy).</summary>
        public static string RepoRoot
        {
            get
            {
                var asm = typeof(SqlServerStandIn).Assembly;
                // Tries the four starting points in turn and walks each up to the filesystem root;
                // the first directory holding Privenex.sln is returned.
                foreach (var start in new[] { new Uri(asm.CodeBase).LocalPath, asm.Location, AppDomain.CurrentDomain.BaseDirectory, Directory.GetCurrentDirectory() })
                    for (var d = new DirectoryInfo(Path.GetDirectoryName(Path.GetFullPath(start))); d != null; d = d.Parent)
                        if (File.Exists(Path.Combine(d.FullName, "Privenex.sln"))) return d.FullName;
                throw new DirectoryNotFoundException("Privenex.sln not found above " + asm.CodeBase);
            }
        }

        public static SqlServerStandIn Start()
        {
            var root = RepoRoot;
            var dll = Path.Combine(root, "stubs", "SqlServer", "bin", "Debug", "net10.0", "SqlServerStandIn.dll");
            var release = dll.Replace(Path.DirectorySeparatorChar + "Debug" + Path.DirectorySeparatorChar, Path.DirectorySeparatorChar + "Release" + Path.DirectorySeparatorChar);
            // Release replaces Debug when Debug is missing or Release was written later, so the
            // newer build runs; if neither exists the next line throws.
            if (!File.Exists(dll) || (File.Exists(release) && File.GetLastWriteTimeUtc(release) > File.GetLastWriteTimeUtc(dll))) dll = release;
            if (!File.Exists(dll)) throw new FileNotFoundException("Build stubs/SqlServer first", dll);
            // Binding to port 0 lets the OS choose a free port; the listener is stopped at once so
            // the child process can bind it.
            var l = new TcpListener(IPAddress.Loopback, 0); l.Start(); int port = ((IPEndPoint)l.LocalEndpoint).Port; l.Stop();
            // A GUID in the name gives each instance its own data file, so concurrent runs share
            // no state.
            var db = new SqlServerStandIn { Port = port, dataFile = Path.Combine(Path.GetTempPath(), "standin-" + Guid.NewGuid().ToString("N") + ".db") };
            var dotnet = Environment.GetEnvironmentVariable("DOTNET_HOST_PATH");
            // Uses DOTNET_HOST_PATH when it is set and names an existing file, otherwise "dotnet"
            // from the PATH.
            var psi = new ProcessStartInfo(string.IsNullOrEmpty(dotnet) || !File.Exists(dotnet) ? "dotnet" : dotnet,
                $"\"{dll}\" --port {port} --data \"{db.dataFile}\" --db \"{Path.Combine(root, "db")}\" --parent {Process.GetCurrentProcess().Id}")
            { UseShellExecute = false, RedirectStandardOutput = true, RedirectStandardError = true, WorkingDirectory = root };
            db.process = Process.Start(psi);
            // Only stderr is echoed, with a prefix; stdout is read but discarded, which keeps the
            // pipe drained so the child cannot block on a full buffer.
            db.process.ErrorDataReceived += (s, e) => { if (e.Data != null) Console.Error.WriteLine("[sql stand-in] " + e.Data); };
            db.process.BeginOutputReadLine(); db.process.BeginErrorReadLine();
            // Pooling is off, so each SqlConnection opens its own socket and none is kept after
            // the process is killed.
            db.ConnectionString = $"Data Source=127.0.0.1,{port};Initial Catalog=Privenex;User ID=sa;Password=StandIn1;Pooling=false";
            // Polls every 100 ms for up to 60 seconds; a successful TCP connect ends the wait. An
            // early exit throws with the exit code, and a timeout disposes the instance before
            // throwing.
            for (var until = DateTime.Now.AddSeconds(60); ; Thread.Sleep(100))
            {
                if (db.process.HasExited) throw new InvalidOperationException("SQL Server stand-in exited with code " + db.process.ExitCode);
                try { using (var c = new TcpClient()) { c.Connect(IPAddress.Loopback, port); break; } }
                catch (SocketException) { if (DateTime.Now > until) { db.Dispose(); throw new TimeoutException("SQL Server stand-in did not start"); } }
            }
            return db;
        }

        /// <summary>Writes a dataaccessconfig.ini pointing each entity at the stand-in and sets PRIVENEX_DATAACCESSCONFIG to it.</summary>
        public void WriteDataAccessConfig(params string[] entities)
        {
            var sb = new StringBuilder();
            // For example, ("INTERNOS") yields "[INTERNOS]", "Tipo=SQLServer" and
            // "ConnectionString=…" lines with CRLF endings, followed by a blank line.
            foreach (var e in entities) sb.Append("[").Append(e).Append("]\r\nTipo=SQLServer\r\nConnectionString=").Append(ConnectionString).Append("\r\n\r\n");
            File.WriteAllText(IniFile, sb.ToString());
            // The variable is process-wide, so every later reader in this process gets this file.
            Environment.SetEnvironmentVariable("PRIVENEX_DATAACCESSCONFIG", IniFile);
        }
        /// <summary>
        /// Named by port, so instances on different ports write separate files.
        /// </summary>
        string IniFile => Path.Combine(Path.GetTempPath(), "dataaccessconfig-" + Port + ".ini");

        /// <summary>Runs SQL (seed rows, checks) and returns the rows affected.</summary>
        public int Execute(string sql)
        {
            using (var c = new SqlConnection(ConnectionString))
            using (var cmd = new SqlCommand(sql, c)) { c.Open(); return cmd.ExecuteNonQuery(); }
        }

        /// <summary>Runs a query and returns the first column of the first row (null when none).</summary>
        public object Scalar(string sql)
        {
            using (var c = new SqlConnection(ConnectionString))
            using (var cmd = new SqlCommand(sql, c)) { c.Open(); var v = cmd.ExecuteScalar(); return v is DBNull ? null : v; }
        }

        public void Dispose()
        {
            // Failures to kill are swallowed so file cleanup still runs; the wait of up to 5
            // seconds lets the process release the files.
            try { if (process != null && !process.HasExited) { process.Kill(); process.WaitForExit(5000); } } catch (Exception) { }
            // Removes the data file and its -wal and -shm companions; an IOException on one file
            // does not stop the others.
            foreach (var f in new[] { dataFile, dataFile + "-wal", dataFile + "-shm" })
                try { if (f != null && File.Exists(f)) File.Delete(f); } catch (IOException) { }
            if (File.Exists(IniFile)) File.Delete(IniFile);
        }
    }
}
