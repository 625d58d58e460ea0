// STAND-IN for lame.exe, the MP3 encoder the supervisor starts from its own folder to turn a call's
// WAV copy into MP3. It hands the same arguments on to Debian's lame (/usr/bin/lame) and returns
// its exit code; --priority (a Windows-only option) is left out.
using System;
using System.Diagnostics;
using System.Linq;

public static class Program
{
    public static int Main(string[] args)
    {
        var argumentos = args.ToList();
        int prioridade = argumentos.IndexOf("--priority");
        if (prioridade >= 0) argumentos.RemoveRange(prioridade, Math.Min(2, argumentos.Count - prioridade));
        var inicio = new ProcessStartInfo("lame", string.Join(" ", argumentos.Select(Citado)))
        {
            UseShellExecute = false,
        };
        using (Process lame = Process.Start(inicio))
        {
            lame.WaitForExit();
            return lame.ExitCode;
        }
    }

    private static string Citado(string argumento)
    {
        return argumento.Contains(" ") || argumento.Contains("\\") ? "\"" + argumento.Replace("\\", "/").Replace("\"", "\\\"") + "\"" : argumento;
    }
}
