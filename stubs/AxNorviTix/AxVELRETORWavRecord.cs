// STAND-IN for the recorder/player ActiveX control (a sound device, and Mono cannot host ActiveX).
// It derives from Control and keeps the members the supervisor calls. Play times the file's
// length (WAV header or MP3 frames) in blocks of BlockMilliseconds, with no sound, and raises
// BlockPlay for each block and EndPlay at the end through the event multicaster.
namespace AxNorviTix
{
    using System;
    using System.ComponentModel;
    using System.IO;
    using System.Windows.Forms;

    public class AxVELRETORWavRecord : Control, ISupportInitialize
    {
        /// <summary>Length of one block, in milliseconds.</summary>
        public const int BlockMilliseconds = 100;

        private readonly AxVELRETORWavRecordEventMulticaster eventMulticaster;
        private readonly Timer clock = new Timer();
        private int block;
        private int blocks;

        public AxVELRETORWavRecord()
        {
            eventMulticaster = new AxVELRETORWavRecordEventMulticaster(this);
            clock.Interval = BlockMilliseconds;
            clock.Tick += (sender, e) => NextBlock();
        }

        public event EventHandler GainChange;
        public event EventHandler EndPlay;
        public event EventHandler EndRecord;
        public event _DNCTWavRecordEvents_BlockPlayEventHandler BlockPlay;
        public event _DNCTWavRecordEvents_BlockRecordEventHandler BlockRecord;
        public event EventHandler VolumeChange;
        public event _DNCTWavRecordEvents_ErrorsEventHandler Errors;
        public event EventHandler AccuStart;
        public event EventHandler AccuStop;
        public event _DNCTWavRecordEvents_LevelPlayEventHandler LevelPlay;
        public event _DNCTWavRecordEvents_LevelRecordEventHandler LevelRecord;

        /// <summary>
        /// OcxState is only stored and never read in this stub, whereas AxHost applies the
        /// persisted state to the control it hosts.
        /// </summary>
        [Browsable(false)]
        public AxHost.State OcxState { get; set; }

        /// <summary>Blocks in the file being played; 0 when nothing is loaded.</summary>
        public int BlocksCount
        {
            get { return blocks; }
        }

        public void Play(string fileName)
        {
            Stop();
            if (!File.Exists(fileName))
            {
                eventMulticaster.Errors(1, "File not found: " + fileName);
                return;
            }
            double seconds = WMPLib.MediaLength.Seconds(fileName);
            blocks = (int)Math.Ceiling(seconds * 1000 / BlockMilliseconds);
            clock.Start();
        }

        public void Stop()
        {
            clock.Stop();
            block = 0;
        }

        public void Pause()
        {
            clock.Stop();
        }

        public void Continue()
        {
            if (block < blocks)
            {
                clock.Start();
            }
        }

        /// <summary>Origin 2 moves from the current block; any other origin from the start.</summary>
        public void Seek(int BlocksOffset, short Origin)
        {
            int target = Origin == 2 ? block + BlocksOffset : BlocksOffset;
            block = Math.Max(0, Math.Min(blocks, target));
        }

        /// <summary>Position of a block in milliseconds.</summary>
        public int BlockToSec(int Block)
        {
            return Block * BlockMilliseconds;
        }

        public int SecToBlock(int Millisec)
        {
            return Millisec / BlockMilliseconds;
        }

        /// <summary>No block past the file's last one is reported, also after a Seek to the end.</summary>
        private void NextBlock()
        {
            if (block < blocks)
            {
                block++;
                eventMulticaster.BlockPlay(block);
            }
            if (block >= blocks)
            {
                clock.Stop();
                block = 0;
                eventMulticaster.EndPlay();
            }
        }

        public void BeginInit()
        {
        }

        public void EndInit()
        {
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing)
            {
                clock.Dispose();
            }
            base.Dispose(disposing);
        }

        internal void RaiseOnGainChange(object sender, EventArgs e) { if (GainChange != null) GainChange(sender, e); }
        internal void RaiseOnEndPlay(object sender, EventArgs e) { if (EndPlay != null) EndPlay(sender, e); }
        internal void RaiseOnEndRecord(object sender, EventArgs e) { if (EndRecord != null) EndRecord(sender, e); }
        internal void RaiseOnBlockPlay(object sender, _DNCTWavRecordEvents_BlockPlayEvent e) { if (BlockPlay != null) BlockPlay(sender, e); }
        internal void RaiseOnBlockRecord(object sender, _DNCTWavRecordEvents_BlockRecordEvent e) { if (BlockRecord != null) BlockRecord(sender, e); }
        internal void RaiseOnVolumeChange(object sender, EventArgs e) { if (VolumeChange != null) VolumeChange(sender, e); }
        internal void RaiseOnErrors(object sender, _DNCTWavRecordEvents_ErrorsEvent e) { if (Errors != null) Errors(sender, e); }
        internal void RaiseOnAccuStart(object sender, EventArgs e) { if (AccuStart != null) AccuStart(sender, e); }
        internal void RaiseOnAccuStop(object sender, EventArgs e) { if (AccuStop != null) AccuStop(sender, e); }
        internal void RaiseOnLevelPlay(object sender, _DNCTWavRecordEvents_LevelPlayEvent e) { if (LevelPlay != null) LevelPlay(sender, e); }
        internal void RaiseOnLevelRecord(object sender, _DNCTWavRecordEvents_LevelRecordEvent e) { if (LevelRecord != null) LevelRecord(sender, e); }
    }

    public delegate void _DNCTWavRecordEvents_BlockPlayEventHandler(object sender, _DNCTWavRecordEvents_BlockPlayEvent e);
    public delegate void _DNCTWavRecordEvents_BlockRecordEventHandler(object sender, _DNCTWavRecordEvents_BlockRecordEvent e);
    public delegate void _DNCTWavRecordEvents_ErrorsEventHandler(object sender, _DNCTWavRecordEvents_ErrorsEvent e);
    public delegate void _DNCTWavRecordEvents_LevelPlayEventHandler(object sender, _DNCTWavRecordEvents_LevelPlayEvent e);
    public delegate void _DNCTWavRecordEvents_LevelRecordEventHandler(object sender, _DNCTWavRecordEvents_LevelRecordEvent e);

    public class _DNCTWavRecordEvents_BlockPlayEvent
    {
        public int block;
        public _DNCTWavRecordEvents_BlockPlayEvent(int block) { this.block = block; }
    }

    public class _DNCTWavRecordEvents_BlockRecordEvent
    {
        public int block;
        public _DNCTWavRecordEvents_BlockRecordEvent(int block) { this.block = block; }
    }

    public class _DNCTWavRecordEvents_ErrorsEvent
    {
        public short errorCode;
        public string errorName;
        public _DNCTWavRecordEvents_ErrorsEvent(short errorCode, string errorName) { this.errorCode = errorCode; this.errorName = errorName; }
    }

    public class _DNCTWavRecordEvents_LevelPlayEvent
    {
        public short levelLeft;
        public short levelRight;
        public _DNCTWavRecordEvents_LevelPlayEvent(short levelLeft, short levelRight) { this.levelLeft = levelLeft; this.levelRight = levelRight; }
    }

    public class _DNCTWavRecordEvents_LevelRecordEvent
    {
        public short levelLeft;
        public short levelRight;
        public _DNCTWavRecordEvents_LevelRecordEvent(short levelLeft, short levelRight) { this.levelLeft = levelLeft; this.levelRight = levelRight; }
    }
}
