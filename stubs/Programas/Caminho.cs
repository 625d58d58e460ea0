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

    /// <summary>The folder of the running stand-in.</summary>
    public static string Pasta()
    {
        return Path.GetDirectoryName(Repara(typeof(Caminho).Assembly.Location));
    }
}
