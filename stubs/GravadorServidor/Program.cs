// STAND-IN for the recording server, a host program that can't be had here. It reads the
// supervisors registered in the data file's supervisores table and sends each of them, on this
// machine (loopback) at its registered port, the state of a few channels as UDP status lines:
//     canal;estado;bina;ramal;nome;arquivo;tipo        (estado: livre, ocupado, desconectado)
// Each channel takes a call for 6 s in every 10 s, offset by its number, from a number of its own.
// Live listening: it accepts TCP connections on port 2004 (loopback); on "REQ;n" it sends the
// samples of channel n+1's WAV file (8-bit, 8 kHz, mono, converted from the file's own format) as
// UDP datagrams of a 2-byte sequence number and 160 samples, every 20 ms, to the requester's
// port 2005, until "KILL;" or the end of the file. The WAV is <audio>/canal<n+1>.wav when <audio>
// is a folder holding it, else the <audio> file itself.
// One instance runs per program file: a new start ends the one before (see Instancia.cs).
// Usage: mono GravadorServidor.exe [<data file> [channels] [audio: WAV file or folder]]
namespace GravadorServidor
{
    using System;
    using System.Collections.Generic;
    using System.Net.Sockets;
    using System.Text;
    using System.Threading;

    public static class Program
    {
        public static int Main(string[] args)
        {
            Instancia.Unica();
            if (args.Length < 1)
            {
                // Started with no data file (as the recorder configurator starts it): it stays up
                // as the recording program and sends nothing.
                Console.Error.WriteLine("sem arquivo de dados: nenhum estado é enviado");
                Thread.Sleep(Timeout.Infinite);
            }
            string arquivo = args[0].Replace('\\', '/');
            int canais = args.Length > 1 ? int.Parse(args[1]) : 4;
            if (args.Length > 2)
            {
                AoVivo.Audio = args[2];
                new Thread(AoVivo.Escuta) { IsBackground = true }.Start();
            }
            using (var udp = new UdpClient())
            {
                for (long segundo = 0; ; segundo++)
                {
                    List<int> portas = Supervisores(arquivo);
                    for (int canal = 1; canal <= canais; canal++)
                    {
                        byte[] linha = Encoding.UTF8.GetBytes(Estado(canal, segundo));
                        foreach (int porta in portas)
                        {
                            udp.Send(linha, linha.Length, "127.0.0.1", porta);
                        }
                    }
                    Thread.Sleep(1000);
                }
            }
        }

        /// <summary>The status line of a channel at a given second of the simulation.</summary>
        public static string Estado(int canal, long segundo)
        {
            bool ocupado = (segundo + canal * 3) % 10 < 6;
            string bina = ocupado ? "11" + (30000000 + canal * 1111).ToString() : "";
            string arquivo = ocupado ? string.Format("{0:0000}{1:yyyyMMddHHmmss}RXE20{0}B{2}.wav", canal, DateTime.Now, bina) : "";
            return string.Join(";", canal, ocupado ? "ocupado" : "livre", bina, "20" + canal, "", arquivo, 1);
        }

        /// <summary>The ports of the supervisors registered in the data file.</summary>
        private static List<int> Supervisores(string arquivo)
        {
            var portas = new List<int>();
            try
            {
                using (var banco = new Mono.Data.Sqlite.SqliteConnection("Data Source=" + arquivo + ";Version=3;FailIfMissing=True;"))
                {
                    banco.Open();
                    using (var comando = new Mono.Data.Sqlite.SqliteCommand("select Porta from supervisores", banco))
                    using (var leitor = comando.ExecuteReader())
                    {
                        while (leitor.Read())
                        {
                            int porta;
                            if (int.TryParse(Convert.ToString(leitor.GetValue(0)), out porta)) portas.Add(porta);
                        }
                    }
                }
            }
            catch (Exception ex)
            {
                Console.Error.WriteLine(ex.Message);
            }
            return portas;
        }
    }
}
