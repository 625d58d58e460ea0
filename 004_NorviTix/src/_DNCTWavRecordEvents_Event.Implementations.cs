/*
 * Gives the recording control's coclass its eleven source-interface events and lets the event
 * provider serve the same eleven. The class part only declares each event as virtual and extern,
 * with no C# bodies. The provider implements _DNCTWavRecordEvents_Event explicitly, and each
 * accessor passes the handler straight to the provider's add_ or remove_ method of the same event
 * name. An event added to that interface therefore needs its own forwarding line in the provider.
 */
namespace NorviTix
{
    /// <summary>
    /// The events the coclass takes from its source interface (tlbimp declares them on the class).
    /// </summary>
    public partial class VELRETORWavRecordClass
    {
        /// <summary>
        /// Virtual lets a derived class override an event's accessors. Extern leaves the accessor
        /// bodies to be supplied outside this C# source, so no backing delegate field exists for
        /// any of these events here.
        /// </summary>
        public virtual extern event _DNCTWavRecordEvents_GainChangeEventHandler GainChange;
        public virtual extern event _DNCTWavRecordEvents_EndPlayEventHandler EndPlay;
        public virtual extern event _DNCTWavRecordEvents_EndRecordEventHandler EndRecord;
        public virtual extern event _DNCTWavRecordEvents_BlockPlayEventHandler BlockPlay;
        public virtual extern event _DNCTWavRecordEvents_BlockRecordEventHandler BlockRecord;
        public virtual extern event _DNCTWavRecordEvents_VolumeChangeEventHandler VolumeChange;
        public virtual extern event _DNCTWavRecordEvents_ErrorsEventHandler Errors;
        public virtual extern event _DNCTWavRecordEvents_AccuStartEventHandler AccuStart;
        public virtual extern event _DNCTWavRecordEvents_AccuStopEventHandler AccuStop;
        public virtual extern event _DNCTWavRecordEvents_LevelPlayEventHandler LevelPlay;
        public virtual extern event _DNCTWavRecordEvents_LevelRecordEventHandler LevelRecord;
    }

    /// <summary>
    /// C# cannot let the add_/remove_ methods stand for the interface's event accessors, so each
    /// event hands on to them here.
    /// </summary>
    internal sealed partial class _DNCTWavRecordEvents_EventProvider
    {
        /// <summary>
        /// These are explicit implementations, so the forwarding runs only when a handler is added
        /// or removed through a _DNCTWavRecordEvents_Event reference. Removing passes the same
        /// delegate to remove_ that adding passed to add_.
        /// </summary>
        event _DNCTWavRecordEvents_GainChangeEventHandler _DNCTWavRecordEvents_Event.GainChange { add { add_GainChange(value); } remove { remove_GainChange(value); } }
        event _DNCTWavRecordEvents_EndPlayEventHandler _DNCTWavRecordEvents_Event.EndPlay { add { add_EndPlay(value); } remove { remove_EndPlay(value); } }
        event _DNCTWavRecordEvents_EndRecordEventHandler _DNCTWavRecordEvents_Event.EndRecord { add { add_EndRecord(value); } remove { remove_EndRecord(value); } }
        event _DNCTWavRecordEvents_BlockPlayEventHandler _DNCTWavRecordEvents_Event.BlockPlay { add { add_BlockPlay(value); } remove { remove_BlockPlay(value); } }
        event _DNCTWavRecordEvents_BlockRecordEventHandler _DNCTWavRecordEvents_Event.BlockRecord { add { add_BlockRecord(value); } remove { remove_BlockRecord(value); } }
        event _DNCTWavRecordEvents_VolumeChangeEventHandler _DNCTWavRecordEvents_Event.VolumeChange { add { add_VolumeChange(value); } remove { remove_VolumeChange(value); } }
        event _DNCTWavRecordEvents_ErrorsEventHandler _DNCTWavRecordEvents_Event.Errors { add { add_Errors(value); } remove { remove_Errors(value); } }
        event _DNCTWavRecordEvents_AccuStartEventHandler _DNCTWavRecordEvents_Event.AccuStart { add { add_AccuStart(value); } remove { remove_AccuStart(value); } }
        event _DNCTWavRecordEvents_AccuStopEventHandler _DNCTWavRecordEvents_Event.AccuStop { add { add_AccuStop(value); } remove { remove_AccuStop(value); } }
        event _DNCTWavRecordEvents_LevelPlayEventHandler _DNCTWavRecordEvents_Event.LevelPlay { add { add_LevelPlay(value); } remove { remove_LevelPlay(value); } }
        event _DNCTWavRecordEvents_LevelRecordEventHandler _DNCTWavRecordEvents_Event.LevelRecord { add { add_LevelRecord(value); } remove { remove_LevelRecord(value); } }
    }
}
