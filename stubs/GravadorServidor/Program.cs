// STAND-IN for the recording server, a host program that can't be had here. It reads the
// supervisors registered in the data file's supervisores table and sends each of them, on this
// machine (loopback) at its registered port, every second, each channel's last state as a UDP
// status line:
//     canal;estado;bina;ramal;nome;arquivo;tipo        (estado: livre, ocupado, desconectado)
// The states are its user's: each line read from its standard input in that format replaces its
// channel's state. Until a line is given, channels 1 to <channels> are free.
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
            for (int canal = 1; canal <= canais; canal++)
            {
                Registra(canal + ";livre;;;;;1");
            }
            new Thread(LeEstados) { IsBackground = true }.Start();
            using (var udp = new UdpClient())
            {
                while (true)
                {
                    List<int> portas = Supervisores(arquivo);
                    List<string> linhas;
                    lock (estados)
                    {
                        linhas = new List<string>(estados.Values);
                    }
                    foreach (string estado in linhas)
                    {
                        byte[] linha = Encoding.UTF8.GetBytes(estado);
                        foreach (int porta in portas)
                        {
                            udp.Send(linha, linha.Length, "127.0.0.1", porta);
                        }
                    }
                    Thread.Sleep(1000);
                }
            }
        }

        /// <summary>Each channel's last state, by channel.</summary>
        private static readonly SortedDictionary<int, string> estados = new SortedDictionary<int, string>();

        private static void LeEstados()
        {
            string linha;
            while ((linha = Console.In.ReadLine()) != null)
            {
                if (linha.Trim() != "" && !Registra(linha))
                {
                    Console.Error.WriteLine("fora do formato canal;estado;bina;ramal;nome;arquivo;tipo: " + linha);
                }
            }
        }

        /// <summary>Keeps a status line as its channel's state; false for a line that is not one.</summary>
        private static bool Registra(string linha)
        {
            string[] campos = linha.Trim().Split(';');
            int canal;
            if (campos.Length != 7 || !int.TryParse(campos[0], out canal) || canal < 1) return false;
            lock (estados)
            {
                estados[canal] = linha.Trim();
            }
            return true;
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
