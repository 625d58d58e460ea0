// STAND-IN for the update server, a host that can't be had here: an HTTP server on this machine
// that serves the files of a folder (for the supervisor: update/Supervisor/supervisor.up, an ini
// with [versao] atual=..., and update/Supervisor/SetupSupervisor85RC1.exe, the installer).
// Usage: mono AtualizacaoServidor.exe <folder> [prefix, default http://+:80/]
namespace AtualizacaoServidor
{
    using System;
    using System.IO;
    using System.Net;
    using System.Threading;

    public static class Program
    {
        public static int Main(string[] args)
        {
            if (args.Length < 1)
            {
                Console.Error.WriteLine("uso: AtualizacaoServidor.exe <pasta> [prefixo]");
                return 2;
            }
            Inicia(args[0], args.Length > 1 ? args[1] : "http://+:80/");
            Thread.Sleep(Timeout.Infinite);
            return 0;
        }

        /// <summary>Serves the folder's files under the prefix until the listener is stopped.</summary>
        public static HttpListener Inicia(string pasta, string prefixo)
        {
            var ouvinte = new HttpListener();
            ouvinte.Prefixes.Add(prefixo);
            ouvinte.Start();
            new Thread(() =>
            {
                while (ouvinte.IsListening)
                {
                    HttpListenerContext contexto;
                    try
                    {
                        contexto = ouvinte.GetContext();
                    }
                    catch (Exception)
                    {
                        return;
                    }
                    Responde(pasta, contexto);
                }
            }) { IsBackground = true }.Start();
            return ouvinte;
        }

        private static void Responde(string pasta, HttpListenerContext contexto)
        {
            string relativo = Uri.UnescapeDataString(contexto.Request.Url.AbsolutePath).TrimStart('/');
            string arquivo = Path.GetFullPath(Path.Combine(pasta, relativo));
            try
            {
                if (!arquivo.StartsWith(Path.GetFullPath(pasta)) || !File.Exists(arquivo))
                {
                    contexto.Response.StatusCode = 404;
                }
                else
                {
                    byte[] dados = File.ReadAllBytes(arquivo);
                    contexto.Response.ContentLength64 = dados.Length;
                    contexto.Response.OutputStream.Write(dados, 0, dados.Length);
                }
                Console.WriteLine("{0} {1}", contexto.Response.StatusCode, relativo);
            }
            finally
            {
                contexto.Response.Close();
            }
        }
    }
}
