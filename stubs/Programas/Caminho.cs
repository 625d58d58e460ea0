// Shared by the stand-in programs: the program passes Windows paths ("\"), and Mono's process
// start drops an unquoted backslash, so "/a/b\c.wav" may arrive as "/a/bc.wav". Repara finds the
// file it names by walking the folders from the root.
using System.IO;

public static class Caminho
{
    public static string Repara(string caminho)
    {
        string p = caminho.Trim().Trim('"').Replace('\\', '/');
        if (File.Exists(p) || Directory.Exists(p) || !p.StartsWith("/")) return p;
        string atual = "/";
        string resto = p.TrimStart('/');
        while (resto.Length > 0)
        {
            string melhor = null;
            foreach (string entrada in Directory.GetFileSystemEntries(atual))
            {
                string nome = Path.GetFileName(entrada);
                if (resto.StartsWith(nome) && (melhor == null || nome.Length > melhor.Length)) melhor = nome;
            }
            if (melhor == null) return p;
            atual = Path.Combine(atual, melhor);
            resto = resto.Substring(melhor.Length).TrimStart('/');
        }
        return atual;
    }

    /// <summary>
    /// Appends "&lt;time&gt; &lt;acao&gt; &lt;file&gt; (encontrado|não encontrado)" to the log beside the
    /// stand-in, for the file the arguments name; the exit code is 0 when the file exists.
    /// </summary>
    public static int Anota(string log, string acao, string argumentos)
    {
        string arquivo = Repara(argumentos);
        bool existe = File.Exists(arquivo);
        File.AppendAllText(Path.Combine(Pasta(), log),
            string.Format("{0:yyyy-MM-dd HH:mm:ss} {1} {2} ({3})\n", System.DateTime.Now, acao, arquivo, existe ? "encontrado" : "não encontrado"));
        return existe ? 0 : 1;
    }

    /// <summary>The folder of the running stand-in.</summary>
    public static string Pasta()
    {
        return Path.GetDirectoryName(Repara(typeof(Caminho).Assembly.Location));
    }
}
