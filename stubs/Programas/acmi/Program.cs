// STAND-IN for acmi.exe, the CD/DVD burning program the supervisor starts with a list of call
// files. There is no burner here (a device): it reads the list, checks each file and writes what
// it would burn to acmi.log beside itself.
using System;
using System.IO;

public static class Program
{
    public static int Main(string[] args)
    {
        string pasta = Caminho.Pasta();
        using (var log = new StreamWriter(Path.Combine(pasta, "acmi.log"), true))
        {
            string lista = args.Length > 0 ? Caminho.Repara(string.Join(" ", args)) : "";
            log.WriteLine("{0:yyyy-MM-dd HH:mm:ss} gravar CD: {1}", DateTime.Now, lista);
            if (!File.Exists(lista))
            {
                log.WriteLine("  lista não encontrada");
                return 1;
            }
            foreach (string linha in File.ReadAllLines(lista))
            {
                string arquivo = Caminho.Repara(linha);
                if (arquivo == "") continue;
                log.WriteLine("  {0} {1}", File.Exists(arquivo) ? "ok     " : "ausente", arquivo);
            }
        }
        return 0;
    }
}
