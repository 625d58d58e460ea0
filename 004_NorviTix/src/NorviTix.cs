/*
 * Declares imported COM interop types: a dispatch interface for controlling playback and
 * recording, a matching events interface the component calls back through, and one .NET delegate
 * per event. No implementation exists here; every call is routed through IDispatch by DispId, so
 * each DispId and GUID must match the registered component exactly or calls and events will fail
 * to bind.
 */
namespace NorviTix
{
    using System;
    using System.Runtime.InteropServices;


    /// <summary>
    /// ComImport with an IDispatch interface type means members are invoked late-bound by DispId,
    /// not by vtable order; FHidden keeps the interface out of type-library browsers.
    /// </summary>
    [TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDispatchable)]
    [Guid("73CA0EA4-D4B4-11D3-9E76-00C0DF8122B9")]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    [ComImport()]
    public interface _DNCTWavRecord
    {

        [DispId(58)]
        void Play([MarshalAs(UnmanagedType.BStr)] string fileName);

        [DispId(59)]
        void Record([MarshalAs(UnmanagedType.BStr)] string fileName);

        [DispId(60)]
        void Stop();

        [DispId(61)]
        void Pause();

        [DispId(62)]
        void Continue();

        /// <summary>
        /// Origin is marshaled as a 16-bit short; the values it accepts are defined by the
        /// component, not here.
        /// </summary>
        [DispId(63)]
        void Seek([In()] int BlocksOffset, [In()] short Origin);

        [DispId(64)]
        int BlockToSec([In()] int Block);

        [DispId(65)]
        int SecToBlock([In()] int Millisec);

        [DispId(66)]
        void SetFormatLikeSample([In(), MarshalAs(UnmanagedType.BStr)] string fileName);

        [DispId(67)]
        int SetFormatFromMenu();
    }

    /// <summary>
    /// ComVisible(false) keeps these delegates out of exported type libraries; each mirrors the
    /// signature of one method on _DNCTWavRecordEvents, so a sink can forward events to them.
    /// </summary>
    [ComVisible(false)]
    public delegate void _DNCTWavRecordEvents_GainChangeEventHandler();

    [ComVisible(false)]
    public delegate void _DNCTWavRecordEvents_EndPlayEventHandler();

    [ComVisible(false)]
    public delegate void _DNCTWavRecordEvents_EndRecordEventHandler();

    [ComVisible(false)]
    public delegate void _DNCTWavRecordEvents_BlockPlayEventHandler([In()] int Block);

    [ComVisible(false)]
    public delegate void _DNCTWavRecordEvents_BlockRecordEventHandler([In()] int Block);

    [ComVisible(false)]
    public delegate void _DNCTWavRecordEvents_VolumeChangeEventHandler();

    [ComVisible(false)]
    public delegate void _DNCTWavRecordEvents_ErrorsEventHandler([In()] short ErrorCode, [In(), MarshalAs(UnmanagedType.BStr)] string ErrorName);

    [ComVisible(false)]
    public delegate void _DNCTWavRecordEvents_AccuStartEventHandler();

    [ComVisible(false)]
    public delegate void _DNCTWavRecordEvents_AccuStopEventHandler();

    [ComVisible(false)]
    public delegate void _DNCTWavRecordEvents_LevelPlayEventHandler([In()] short LevelLeft, [In()] short LevelRight);

    [ComVisible(false)]
    public delegate void _DNCTWavRecordEvents_LevelRecordEventHandler([In()] short LevelLeft, [In()] short LevelRight);

    /// <summary>
    /// Event source interface with its own DispId range starting at 1, separate from the control
    /// interface's 58 to 67.
    /// </summary>
    [TypeLibType(TypeLibTypeFlags.FDispatchable)]
    [Guid("73CA0EA5-D4B4-11D3-9E76-00C0DF8122B9")]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    [ComImport()]
    public interface _DNCTWavRecordEvents
    {

        [DispId(1)]
        void GainChange();

        [DispId(2)]
        void EndPlay();

        [DispId(3)]
        void EndRecord();

        [DispId(4)]
        void BlockPlay([In()] int Block);

        [DispId(5)]
        void BlockRecord([In()] int Block);

        [DispId(6)]
        void VolumeChange();

        /// <summary>
        /// ErrorName arrives as a BSTR and is marshaled to a .NET string.
        /// </summary>
        [DispId(7)]
        void Errors([In()] short ErrorCode, [In(), MarshalAs(UnmanagedType.BStr)] string ErrorName);

        [DispId(8)]
        void AccuStart();

        [DispId(9)]
        void AccuStop();

        [DispId(10)]
        void LevelPlay([In()] short LevelLeft, [In()] short LevelRight);

        [DispId(11)]
        void LevelRecord([In()] short LevelLeft, [In()] short LevelRight);
    }
}
