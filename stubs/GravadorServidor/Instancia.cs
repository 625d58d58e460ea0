// One running instance per program file, as for the recorder's own program: a start ends the
// instance before it (its process id is kept in <program>.pid beside the program), so the
// configurator's "end and start again" of the recording program works by starting it.
namespace GravadorServidor
{
    using System;
    using System.Diagnostics;
    using System.IO;

    public static class Instancia
    {
        public static string ArquivoPid
        {
            get { return Path.ChangeExtension(typeof(Instancia).Assembly.Location.Replace('\\', '/'), ".pid"); }
        }

        /// <summary>Ends the instance recorded in the pid file, if it still runs, and records this one.</summary>
        public static void Unica()
        {
            Encerra(ArquivoPid);
            File.WriteAllText(ArquivoPid, Process.GetCurrentProcess().Id.ToString());
        }

        /// <summary>Ends the process a pid file names, when it is the same program.</summary>
        public static bool Encerra(string arquivoPid)
        {
            int pid;
            if (!File.Exists(arquivoPid) || !int.TryParse(File.ReadAllText(arquivoPid).Trim(), out pid)) return false;
            string linha = "/proc/" + pid + "/cmdline";
            string programa = Path.GetFileName(Path.ChangeExtension(arquivoPid, ".exe"));
            if (pid == Process.GetCurrentProcess().Id || !File.Exists(linha) || !File.ReadAllText(linha).Contains(programa)) return false;
            Process.GetProcessById(pid).Kill();
            return true;
        }
    }
}
