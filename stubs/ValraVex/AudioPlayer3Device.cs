// STAND-IN for the ValraVex audio player (a sound device, and no COM here), compiled into 007's
// assembly and created by CreateObject("ValraVex.AudioPlayer3"). There is no sound: each array
// sent is timed at the rate Start set, on a 20 ms clock of the UI thread, which raises
// EndArrayPlay as an array nears its end (so the next can be queued), EndPlay when the queue runs
// dry within a tick (an underrun), and Timer with the level of the samples just played (dB below full scale, per channel).
// Register accepts no key: it reports that the player is not registered and changes nothing.
namespace ValraVex
{
    using System;
    using System.Collections.Generic;
    using System.Diagnostics;
    using System.Runtime.InteropServices;

    [ProgId("ValraVex.AudioPlayer3")]
    [ComVisible(true)]
    [ClassInterface(ClassInterfaceType.None)]
    public class AudioPlayer3Device : AudioPlayer3, IDisposable
    {
        private const int Tick = 20;
        private const int AntecedenciaMs = 100;

        private readonly System.Windows.Forms.Timer relogio = new System.Windows.Forms.Timer();
        private readonly Stopwatch cronometro = new Stopwatch();
        private readonly Queue<byte[]> fila = new Queue<byte[]>();
        private readonly HashSet<byte[]> avisados = new HashSet<byte[]>();
        private readonly Dictionary<string, object> parametros = new Dictionary<string, object>();
        private readonly Dictionary<int, object> avancados = new Dictionary<int, object>();
        private int taxa = 44100, canais = 2, bits = 16;
        private int consumidoNoAtual;
        private long amostras;
        private double creditoBytes;
        private bool iniciado;
        private byte[] ultimoTrecho = new byte[0];

        public AudioPlayer3Device()
        {
            relogio.Interval = Tick;
            relogio.Tick += (sender, e) => Avanca();
            LevelDynamicRange = 96;
            srcVolume = 32767;
        }

        public event _IAudioPlayer3Events_EndArrayPlayEventHandler EndArrayPlay;
        public event _IAudioPlayer3Events_EndPlayEventHandler EndPlay;
        public event _IAudioPlayer3Events_RequestOnLoadArrayEventHandler RequestOnLoadArray;
        public event _IAudioPlayer3Events_TimerEventHandler Timer;

        public int devOutputNum { get; set; }
        public int devOutputCount { get { return 1; } }
        public string devOutputName { get { return devOutputNum == 0 ? "Mapeador de som (padrão)" : "Saída de som " + devOutputNum; } }
        public int srcOutputNum { get; set; }
        public int srcOutputCount { get { return 1; } }
        public string srcOutputName { get { return "Wave"; } }
        public bool srcVolumeEnabled { get { return true; } }
        public int srcVolume { get; set; }
        public int LevelDynamicRange { get; set; }
        public int VariantTypeRangeMode { get; set; }

        private int BytesPorSegundo { get { return Math.Max(1, taxa * canais * bits / 8); } }

        public void _OnTimer()
        {
        }

        public void Start(int SampleRate = 44100, int Channels = 2, int SampleSize = 16, int ChannelsMask = 0)
        {
            taxa = SampleRate;
            canais = Math.Max(1, Channels);
            bits = SampleSize;
            iniciado = true;
            creditoBytes = 0;
            cronometro.Restart();
            relogio.Start();
        }

        public void Stop()
        {
            iniciado = false;
            relogio.Stop();
            fila.Clear();
            avisados.Clear();
            consumidoNoAtual = 0;
        }

        public void SendAudioArray(ref Array Array)
        {
            var copia = new byte[Array.Length];
            Buffer.BlockCopy(Array, 0, copia, 0, copia.Length);
            fila.Enqueue(copia);
        }

        public void GetCurrentArray(int Samples, out Array Buffer)
        {
            int quantos = Math.Min(Samples * canais * bits / 8, ultimoTrecho.Length);
            var copia = new byte[Math.Max(0, quantos)];
            System.Array.Copy(ultimoTrecho, ultimoTrecho.Length - copia.Length, copia, 0, copia.Length);
            Buffer = copia;
        }

        public bool IsStarted()
        {
            return iniciado;
        }

        public object get_srcAdvancedValue(int index)
        {
            object valor;
            return avancados.TryGetValue(index, out valor) ? valor : null;
        }

        public void set_srcAdvancedValue(int index, object pVal)
        {
            avancados[index] = pVal;
        }

        public void SetAdditionalParam(string ParamName, object ParamValue)
        {
            parametros[ParamName] = ParamValue;
        }

        public object GetAdditionalParam(string ParamName)
        {
            object valor;
            return parametros.TryGetValue(ParamName, out valor) ? valor : null;
        }

        public void Register(string strUser, string strPassword)
        {
            Trace.WriteLine("AudioPlayer3: not registered (this stand-in takes no key).");
        }

        /// <summary>
        /// Plays the time passed since the last tick out of the queue, then raises the events.
        /// </summary>
        private void Avanca()
        {
            if (!iniciado) return;
            creditoBytes += cronometro.Elapsed.TotalSeconds * BytesPorSegundo;
            cronometro.Restart();
            int precisa = (int)creditoBytes;
            creditoBytes -= precisa;
            var tocado = new List<byte>();
            var terminados = new List<byte[]>();
            while (precisa > 0 && fila.Count > 0)
            {
                byte[] atual = fila.Peek();
                int n = Math.Min(precisa, atual.Length - consumidoNoAtual);
                for (int i = 0; i < n; i++) tocado.Add(atual[consumidoNoAtual + i]);
                consumidoNoAtual += n;
                precisa -= n;
                if (consumidoNoAtual >= atual.Length)
                {
                    fila.Dequeue();
                    consumidoNoAtual = 0;
                    terminados.Add(atual);
                }
            }
            bool secou = precisa > 0;
            ultimoTrecho = tocado.ToArray();
            amostras += ultimoTrecho.Length / Math.Max(1, canais * bits / 8);

            Array niveis = Niveis(ultimoTrecho);
            if (Timer != null) Timer(amostras, ref niveis);

            if (secou)
            {
                // The queue ran dry within this tick: the output underran, and playback ends.
                Stop();
                if (EndPlay != null) EndPlay();
                return;
            }
            foreach (byte[] terminado in terminados)
            {
                if (avisados.Remove(terminado)) continue;
                if (EndArrayPlay != null) EndArrayPlay();
            }
            if (fila.Count == 1 && !avisados.Contains(fila.Peek()))
            {
                byte[] ultimo = fila.Peek();
                if ((ultimo.Length - consumidoNoAtual) * 1000L / BytesPorSegundo <= AntecedenciaMs)
                {
                    avisados.Add(ultimo);
                    if (EndArrayPlay != null) EndArrayPlay();
                }
            }
        }

        /// <summary>The peak of each channel in dB below full scale, no lower than -LevelDynamicRange.</summary>
        private Array Niveis(byte[] trecho)
        {
            var picos = new double[canais];
            int passo = Math.Max(1, bits / 8);
            for (int i = 0, canal = 0; i + passo <= trecho.Length; i += passo, canal = (canal + 1) % canais)
            {
                double valor = bits == 8 ? (trecho[i] - 128) / 128.0 : BitConverter.ToInt16(trecho, i) / 32768.0;
                picos[canal] = Math.Max(picos[canal], Math.Abs(valor));
            }
            var niveis = new int[canais];
            for (int c = 0; c < canais; c++)
            {
                double db = picos[c] > 0 ? 20 * Math.Log10(picos[c]) : -LevelDynamicRange;
                niveis[c] = (int)Math.Max(-LevelDynamicRange, Math.Round(db));
            }
            return niveis;
        }

        public void Dispose()
        {
            Stop();
            relogio.Dispose();
        }
    }
}
