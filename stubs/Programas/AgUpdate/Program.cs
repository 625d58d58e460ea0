// STAND-IN for the supervisor's installer (AgUpdate.exe, a host program), which the online update
// downloads and starts with /SILENT /NORESTART. It installs nothing: it writes its arguments to
// AgUpdate.log beside itself and ends.
using System;
using System.IO;

public static class Program
{
    public static int Main(string[] args)
    {
        File.AppendAllText(Path.Combine(Caminho.Pasta(), "AgUpdate.log"),
            string.Format("{0:yyyy-MM-dd HH:mm:ss} instalador iniciado: {1}\n", DateTime.Now, string.Join(" ", args)));
        return 0;
    }
}
