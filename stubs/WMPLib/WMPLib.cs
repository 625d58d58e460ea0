// STAND-IN: a small working replacement for the Windows Media Player COM library, which can't be
// had here. It holds only what the supervisor calls: newMedia(path).duration and close(). The
// duration is read from the file itself: a WAV's header, or the sum of an MP3's frames.
namespace WMPLib
{
    using System;
    using System.IO;
    using System.Runtime.InteropServices;

    [ComImport]
    [Guid("6BF52A52-394A-11D3-B153-00C04F79FAA6")]
    [CoClass(typeof(WindowsMediaPlayerClass))]
    public interface WindowsMediaPlayer
    {
        IWMPMedia newMedia(string bstrURL);
        void close();
    }

    public interface IWMPMedia
    {
        double duration { get; }
        string sourceURL { get; }
    }

    public class WindowsMediaPlayerClass : WindowsMediaPlayer
    {
        public virtual IWMPMedia newMedia(string bstrURL)
        {
            // A path that does not name an existing file gives null here. Windows Media Player's
            // newMedia returns a media object for any URL.
            return File.Exists(bstrURL) ? new Media(bstrURL, MediaLength.Seconds(bstrURL)) : null;
        }

        /// <summary>
        /// The body is empty, so close does nothing here. In Windows Media Player, close closes the
        /// current media and releases its resources.
        /// </summary>
        public virtual void close()
        {
        }

        private sealed class Media : IWMPMedia
        {
            private readonly string url;
            private readonly double seconds;

            internal Media(string url, double seconds)
            {
                this.url = url;
                this.seconds = seconds;
            }

            public double duration { get { return seconds; } }
            public string sourceURL { get { return url; } }
        }
    }

    /// <summary>
    /// Length in seconds of a WAV (from its fmt and data chunks) or an MP3 (frame by frame);
    /// 0 for anything else.
    /// </summary>
    public static class MediaLength
    {
        public static double Seconds(string path)
        {
            byte[] data = File.ReadAllBytes(path);
            if (data.Length >= 12 && Ascii(data, 0) == "RIFF" && Ascii(data, 8) == "WAVE")
            {
                return WavSeconds(data);
            }
            return Mp3Seconds(data);
        }

        private static string Ascii(byte[] data, int at)
        {
            return System.Text.Encoding.ASCII.GetString(data, at, 4);
        }

        private static double WavSeconds(byte[] data)
        {
            int byteRate = 0;
            int at = 12;
            while (at + 8 <= data.Length)
            {
                string id = Ascii(data, at);
                int size = BitConverter.ToInt32(data, at + 4);
                if (id == "fmt " && at + 16 <= data.Length)
                {
                    byteRate = BitConverter.ToInt32(data, at + 16);
                }
                else if (id == "data")
                {
                    long bytes = Math.Min((long)(uint)size, data.Length - at - 8);
                    return byteRate > 0 ? (double)bytes / byteRate : 0;
                }
                at += 8 + size + (size & 1);
            }
            return 0;
        }

        private static readonly int[] BitratesV1 = { 0, 32, 40, 48, 56, 64, 80, 96, 112, 128, 160, 192, 224, 256, 320, 0 };
        private static readonly int[] BitratesV2 = { 0, 8, 16, 24, 32, 40, 48, 56, 64, 80, 96, 112, 128, 144, 160, 0 };
        private static readonly int[] RatesV1 = { 44100, 48000, 32000, 0 };

        private static double Mp3Seconds(byte[] data)
        {
            int at = 0;
            if (data.Length > 10 && Ascii(data, 0).StartsWith("ID3"))
            {
                at = 10 + ((data[6] & 0x7F) << 21 | (data[7] & 0x7F) << 14 | (data[8] & 0x7F) << 7 | (data[9] & 0x7F));
            }
            double seconds = 0;
            while (at + 4 <= data.Length)
            {
                if (data[at] != 0xFF || (data[at + 1] & 0xE0) != 0xE0)
                {
                    at++;
                    continue;
                }
                int version = (data[at + 1] >> 3) & 3;   // 3: MPEG 1, 2: MPEG 2, 0: MPEG 2.5
                int layer = (data[at + 1] >> 1) & 3;     // 1: layer III
                int bitrateIndex = data[at + 2] >> 4;
                int rateIndex = (data[at + 2] >> 2) & 3;
                int padding = (data[at + 2] >> 1) & 1;
                if (version == 1 || layer != 1 || bitrateIndex == 0 || bitrateIndex == 15 || rateIndex == 3)
                {
                    at++;
                    continue;
                }
                int rate = RatesV1[rateIndex] >> (version == 3 ? 0 : version == 2 ? 1 : 2);
                int bitrate = (version == 3 ? BitratesV1 : BitratesV2)[bitrateIndex] * 1000;
                int samples = version == 3 ? 1152 : 576;
                int length = samples / 8 * bitrate / rate + padding;
                seconds += (double)samples / rate;
                at += Math.Max(length, 4);
            }
            return seconds;
        }
    }
}
