// STAND-IN for the SMTP server the e-mail sender mails through, a host that can't be had here. It
// accepts messages on this machine (loopback), stores each as <n>.eml in a folder, and each of its
// attachments as <n>-<file name> beside it.
// Usage: mono SmtpServidor.exe <folder> [port, default 25]
namespace SmtpServidor
{
    using System;
    using System.IO;
    using System.Net;
    using System.Net.Sockets;
    using System.Text;
    using System.Text.RegularExpressions;
    using System.Threading;

    public static class Program
    {
        private static int mensagens;

        public static int Main(string[] args)
        {
            if (args.Length < 1)
            {
                Console.Error.WriteLine("uso: SmtpServidor.exe <pasta> [porta]");
                return 2;
            }
            Inicia(args[0], args.Length > 1 ? int.Parse(args[1]) : 25);
            Thread.Sleep(Timeout.Infinite);
            return 0;
        }

        /// <summary>Accepts messages into the folder until the listener is stopped.</summary>
        public static TcpListener Inicia(string pasta, int porta)
        {
            Directory.CreateDirectory(pasta);
            var ouvinte = new TcpListener(IPAddress.Loopback, porta);
            ouvinte.Start();
            new Thread(() =>
            {
                while (true)
                {
                    TcpClient cliente;
                    try
                    {
                        cliente = ouvinte.AcceptTcpClient();
                    }
                    catch (Exception)
                    {
                        return;
                    }
                    new Thread(() => Atende(pasta, cliente)) { IsBackground = true }.Start();
                }
            }) { IsBackground = true }.Start();
            return ouvinte;
        }

        private static void Atende(string pasta, TcpClient cliente)
        {
            using (cliente)
            using (var leitura = new StreamReader(cliente.GetStream(), Encoding.ASCII))
            using (var escrita = new StreamWriter(cliente.GetStream(), Encoding.ASCII) { NewLine = "\r\n", AutoFlush = true })
            {
                escrita.WriteLine("220 localhost SMTP");
                string linha;
                while ((linha = leitura.ReadLine()) != null)
                {
                    string comando = linha.Length >= 4 ? linha.Substring(0, 4).ToUpperInvariant() : linha.ToUpperInvariant();
                    if (comando == "EHLO")
                    {
                        escrita.WriteLine("250-localhost");
                        escrita.WriteLine("250 8BITMIME");
                    }
                    else if (comando == "DATA")
                    {
                        escrita.WriteLine("354 fim com <CRLF>.<CRLF>");
                        var mensagem = new StringBuilder();
                        while ((linha = leitura.ReadLine()) != null && linha != ".")
                        {
                            mensagem.Append(linha.StartsWith("..") ? linha.Substring(1) : linha).Append("\r\n");
                        }
                        int numero = Interlocked.Increment(ref mensagens);
                        Guarda(pasta, numero, mensagem.ToString());
                        escrita.WriteLine("250 mensagem " + numero + " guardada");
                    }
                    else if (comando == "QUIT")
                    {
                        escrita.WriteLine("221 tchau");
                        return;
                    }
                    else
                    {
                        // Any other command, MAIL and RCPT included, is answered 250 and ignored,
                        // so DATA is accepted even when no recipient was given. A server that
                        // follows the SMTP standard refuses DATA until a valid RCPT has been
                        // accepted.
                        escrita.WriteLine("250 OK");
                    }
                }
            }
        }

        /// <summary>Stores the message, and each base64 part that names a file as that file.</summary>
        private static void Guarda(string pasta, int numero, string mensagem)
        {
            string prefixo = DateTime.Now.ToString("yyyyMMddHHmmss") + "-" + numero;
            File.WriteAllText(Path.Combine(pasta, prefixo + ".eml"), mensagem);
            Match fronteira = Regex.Match(mensagem, "boundary=\"?([^\";\r\n]+)\"?", RegexOptions.IgnoreCase);
            if (!fronteira.Success) return;
            foreach (string parte in mensagem.Split(new[] { "--" + fronteira.Groups[1].Value }, StringSplitOptions.None))
            {
                int fim = parte.IndexOf("\r\n\r\n", StringComparison.Ordinal);
                if (fim < 0) continue;
                string cabecalho = Regex.Replace(parte.Substring(0, fim), "\r\n[ \t]+", " ");
                Match nome = Regex.Match(cabecalho, "(?:file)?name=\"?([^\";\r\n]+)\"?", RegexOptions.IgnoreCase);
                if (!nome.Success || !Regex.IsMatch(cabecalho, "base64", RegexOptions.IgnoreCase)) continue;
                byte[] dados = Convert.FromBase64String(Regex.Replace(parte.Substring(fim), "\\s", ""));
                File.WriteAllBytes(Path.Combine(pasta, prefixo + "-" + Path.GetFileName(nome.Groups[1].Value)), dados);
            }
        }
    }
}
