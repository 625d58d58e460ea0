// STAND-IN for the Windows player (wmplayer.exe), which the calls list starts with a recording
// when the "Windows player" option is on. There is no sound here: it writes the file it was given
// to wmplayer.log beside itself and ends.
using System;
using System.IO;

public static class Program
{
    public static int Main(string[] args)
    {
        string arquivo = Caminho.Repara(string.Join(" ", args));
        File.AppendAllText(Path.Combine(Caminho.Pasta(), "wmplayer.log"),
            string.Format("{0:yyyy-MM-dd HH:mm:ss} tocar {1} ({2})\n", DateTime.Now, arquivo, File.Exists(arquivo) ? "encontrado" : "não encontrado"));
        return File.Exists(arquivo) ? 0 : 1;
    }
}
