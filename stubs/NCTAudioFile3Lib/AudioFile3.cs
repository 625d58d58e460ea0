// STAND-IN: a small working replacement for the NCT audio-file library, which can't be had here.
// It holds the members the supervisor calls and reads PCM WAV files: their format, length and
// samples, block by block, with seeking in milliseconds. Register takes no key and changes nothing.
namespace NCTAudioFile3Lib
{
    using System;
    using System.IO;
    using NAudio.Wave;

    public interface AudioInfo
    {
        int SampleRate { get; }
        int Channels { get; }
        int SampleSize { get; }
        int CompressRate { get; }
        /// <summary>Bytes of audio data.</summary>
        int Size { get; }
        /// <summary>Bytes of audio data read so far.</summary>
        int Position { get; }
        /// <summary>Length in milliseconds.</summary>
        int Duration { get; }
        string FormatString { get; }
    }

    public interface AudioFile3
    {
        AudioInfo AudioInfo { get; }
        int VariantTypeRangeMode { get; set; }
        bool wmaFormatEnabled { get; set; }
        void Register(string strUser, string strPassword);
        void OpenFile(string FileName);
        void CloseFile();
        void ReadFile(int Size, ref byte[] Buffer);
        int SeekFileToMs(int Milliseconds, short Origin);
    }

    public class AudioFile3Class : AudioFile3, AudioInfo
    {
        private byte[] data = new byte[0];
        private int position;

        public AudioInfo AudioInfo { get { return this; } }
        public int VariantTypeRangeMode { get; set; }
        public bool wmaFormatEnabled { get; set; }

        public int SampleRate { get; private set; }
        public int Channels { get; private set; }
        public int SampleSize { get; private set; }
        public int CompressRate { get { return 1; } }
        public int Size { get { return data.Length; } }
        public int Position { get { return position; } }

        public int Duration
        {
            get { return BytesPerSecond == 0 ? 0 : (int)(data.Length * 1000L / BytesPerSecond); }
        }

        public string FormatString
        {
            get { return string.Format("PCM {0} Hz, {1} bits, {2}", SampleRate, SampleSize, Channels == 1 ? "mono" : "stereo"); }
        }

        private int BytesPerSecond
        {
            get { return SampleRate * Channels * SampleSize / 8; }
        }

        public void Register(string strUser, string strPassword)
        {
        }

        /// <summary>Reads a PCM WAV file's format and samples (through NAudio).</summary>
        public void OpenFile(string FileName)
        {
            using (var leitor = new WaveFileReader(FileName))
            using (var pcm = new MemoryStream())
            {
                Channels = leitor.WaveFormat.Channels;
                SampleRate = leitor.WaveFormat.SampleRate;
                SampleSize = leitor.WaveFormat.BitsPerSample;
                leitor.CopyTo(pcm, leitor.BlockAlign * 4096);
                data = pcm.ToArray();
            }
            position = 0;
        }

        public void CloseFile()
        {
            data = new byte[0];
            position = 0;
        }

        /// <summary>The next Size bytes of samples (fewer at the end, none after it).</summary>
        public void ReadFile(int Size, ref byte[] Buffer)
        {
            int count = Math.Max(0, Math.Min(Size, data.Length - position));
            Buffer = new byte[count];
            Array.Copy(data, position, Buffer, 0, count);
            position += count;
        }

        /// <summary>Origin 2 moves from the current position, any other from the start; returns the new position in ms.</summary>
        public int SeekFileToMs(int Milliseconds, short Origin)
        {
            int alvo = (int)((long)Milliseconds * BytesPerSecond / 1000);
            if (Origin == 2) alvo += position;
            int bloco = Math.Max(1, Channels * SampleSize / 8);
            position = Math.Max(0, Math.Min(data.Length, alvo - alvo % bloco));
            return BytesPerSecond == 0 ? 0 : (int)(position * 1000L / BytesPerSecond);
        }
    }
}
