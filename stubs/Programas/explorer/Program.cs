// STAND-IN for the Windows file manager (explorer), which the calls list starts with
// "/select, <file>" after a PDF export to show the file. There is no file manager here: it writes
// the file it was asked to show to explorer.log beside itself and ends.
using System;
using System.IO;

public static class Program
{
    public static int Main(string[] args)
    {
        string arquivo = Caminho.Repara(string.Join(" ", args).Replace("/select,", ""));
        File.AppendAllText(Path.Combine(Caminho.Pasta(), "explorer.log"),
            string.Format("{0:yyyy-MM-dd HH:mm:ss} mostrar {1} ({2})\n", DateTime.Now, arquivo, File.Exists(arquivo) ? "encontrado" : "não encontrado"));
        return File.Exists(arquivo) ? 0 : 1;
    }
}
