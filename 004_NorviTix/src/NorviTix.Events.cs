namespace NorviTix
{
    using System.Runtime.InteropServices;

    /// <summary>
    /// Coclass interface of the recording control, as tlbimp writes it: the dispatch interface
    /// joined with the .NET events of its source interface.
    /// </summary>
    [ComImport]
    [Guid("73CA0EA4-D4B4-11D3-9E76-00C0DF8122B9")]
    [CoClass(typeof(VELRETORWavRecordClass))]
    public interface VELRETORWavRecord : _DNCTWavRecord, _DNCTWavRecordEvents_Event
    {
    }

    /// <summary>
    /// .NET events of the control's source interface; the event provider connects each handler
    /// to the control's connection point.
    /// </summary>
    [ComVisible(false)]
    [ComEventInterface(typeof(_DNCTWavRecordEvents), typeof(_DNCTWavRecordEvents_EventProvider))]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    public interface _DNCTWavRecordEvents_Event
    {
        event _DNCTWavRecordEvents_GainChangeEventHandler GainChange;
        event _DNCTWavRecordEvents_EndPlayEventHandler EndPlay;
        event _DNCTWavRecordEvents_EndRecordEventHandler EndRecord;
        event _DNCTWavRecordEvents_BlockPlayEventHandler BlockPlay;
        event _DNCTWavRecordEvents_BlockRecordEventHandler BlockRecord;
        event _DNCTWavRecordEvents_VolumeChangeEventHandler VolumeChange;
        event _DNCTWavRecordEvents_ErrorsEventHandler Errors;
        event _DNCTWavRecordEvents_AccuStartEventHandler AccuStart;
        event _DNCTWavRecordEvents_AccuStopEventHandler AccuStop;
        event _DNCTWavRecordEvents_LevelPlayEventHandler LevelPlay;
        event _DNCTWavRecordEvents_LevelRecordEventHandler LevelRecord;
    }
}
