// The live-listening part of the recording-server stand-in (see Program.cs).
namespace GravadorServidor
{
    using System;
    using System.Diagnostics;
    using System.IO;
    using System.Net;
    using System.Net.Sockets;
    using System.Text;
    using System.Text.RegularExpressions;
    using System.Threading;
    using NAudio.Wave;

    public static class AoVivo
    {
        public const int PortaControle = 2004;
        public const int PortaAudio = 2005;
        public const int AmostrasPorDatagrama = 160;

        /// <summary>A WAV file, or a folder with canal&lt;n&gt;.wav files.</summary>
        public static string Audio = "";

        public static void Escuta()
        {
            var ouvinte = new TcpListener(IPAddress.Loopback, PortaControle);
            ouvinte.Start();
            while (true)
            {
                TcpClient cliente = ouvinte.AcceptTcpClient();
                new Thread(() => Atende(cliente)) { IsBackground = true }.Start();
            }
        }

        private static void Atende(TcpClient cliente)
        {
            var destino = new IPEndPoint(((IPEndPoint)cliente.Client.RemoteEndPoint).Address, PortaAudio);
            CancellationTokenSource envio = null;
            var texto = new StringBuilder();
            var buffer = new byte[256];
            try
            {
                NetworkStream fluxo = cliente.GetStream();
                int lidos;
                while ((lidos = fluxo.Read(buffer, 0, buffer.Length)) > 0)
                {
                    texto.Append(Encoding.ASCII.GetString(buffer, 0, lidos));
                    Match pedido;
                    while ((pedido = Regex.Match(texto.ToString(), @"(REQ;(\d+))|(KILL;)")).Success)
                    {
                        texto.Remove(0, pedido.Index + pedido.Length);
                        if (envio != null) envio.Cancel();
                        envio = null;
                        if (pedido.Groups[1].Success)
                        {
                            int canal = int.Parse(pedido.Groups[2].Value) + 1;
                            var cancela = new CancellationTokenSource();
                            envio = cancela;
                            new Thread(() => Envia(canal, destino, cancela.Token)) { IsBackground = true }.Start();
                        }
                    }
                }
            }
            catch (Exception ex)
            {
                Console.Error.WriteLine(ex.Message);
            }
            if (envio != null) envio.Cancel();
            cliente.Close();
        }

        /// <summary>Sends the channel's samples at their real rate until cancelled or the end.</summary>
        private static void Envia(int canal, IPEndPoint destino, CancellationToken cancela)
        {
            byte[] amostras = Amostras8k(ArquivoDoCanal(canal));
            Console.WriteLine("canal {0}: {1} amostras para {2}", canal, amostras.Length, destino);
            using (var udp = new UdpClient())
            {
                var relogio = Stopwatch.StartNew();
                ushort sequencia = 0;
                for (int inicio = 0; inicio < amostras.Length && !cancela.IsCancellationRequested; inicio += AmostrasPorDatagrama)
                {
                    int n = Math.Min(AmostrasPorDatagrama, amostras.Length - inicio);
                    var datagrama = new byte[n + 2];
                    datagrama[0] = (byte)(sequencia & 0xFF);
                    datagrama[1] = (byte)(sequencia >> 8);
                    Array.Copy(amostras, inicio, datagrama, 2, n);
                    udp.Send(datagrama, datagrama.Length, destino);
                    sequencia++;
                    long devido = (long)(inicio + n) * 1000 / 8000;
                    long espera = devido - relogio.ElapsedMilliseconds;
                    if (espera > 0) Thread.Sleep((int)espera);
                }
            }
        }

        private static string ArquivoDoCanal(int canal)
        {
            string pasta = Audio.Replace('\\', '/');
            if (Directory.Exists(pasta))
            {
                string proprio = Path.Combine(pasta, "canal" + canal + ".wav");
                if (File.Exists(proprio)) return proprio;
                string[] todos = Directory.GetFiles(pasta, "*.wav");
                return todos.Length > 0 ? todos[0] : proprio;
            }
            return pasta;
        }

        /// <summary>A PCM WAV file's samples as 8-bit unsigned, 8 kHz, mono.</summary>
        public static byte[] Amostras8k(string arquivo)
        {
            byte[] dados;
            int canais, taxa, bits;
            using (var leitor = new WaveFileReader(arquivo))
            using (var pcm = new MemoryStream())
            {
                canais = leitor.WaveFormat.Channels;
                taxa = leitor.WaveFormat.SampleRate;
                bits = leitor.WaveFormat.BitsPerSample;
                leitor.CopyTo(pcm, leitor.BlockAlign * 4096);
                dados = pcm.ToArray();
            }
            int bloco = canais * bits / 8;
            int quadros = dados.Length / bloco;
            int saida = (int)((long)quadros * 8000 / taxa);
            var amostras = new byte[saida];
            for (int i = 0; i < saida; i++)
            {
                int quadro = (int)((long)i * taxa / 8000);
                int at = quadro * bloco;
                amostras[i] = bits == 8 ? dados[at] : (byte)((BitConverter.ToInt16(dados, at) >> 8) + 128);
            }
            return amostras;
        }
    }
}
