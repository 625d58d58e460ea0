namespace ValraVex
{
    using System.Runtime.InteropServices;

    /// <summary>
    /// Coclass interface of the player, as tlbimp writes it: the player's interface joined with
    /// the .NET events of its source interface.
    /// </summary>
    [ComImport]
    [Guid("53A3813B-F1E5-476D-913F-AC5CCC9749E7")]
    [CoClass(typeof(AudioPlayer3Class))]
    public interface AudioPlayer3 : IAudioPlayer3, _IAudioPlayer3Events_Event
    {
        // Output device, mixer source and meter properties of the player.
        int devOutputNum { get; set; }
        int devOutputCount { get; }
        string devOutputName { get; }
        int srcOutputNum { get; set; }
        int srcOutputCount { get; }
        string srcOutputName { get; }
        bool srcVolumeEnabled { get; }
        int srcVolume { get; set; }
        int LevelDynamicRange { get; set; }
        int VariantTypeRangeMode { get; set; }
    }

    /// <summary>
    /// .NET events of the player's source interface; the event provider connects each handler
    /// to the player's connection point.
    /// </summary>
    [ComVisible(false)]
    [ComEventInterface(typeof(_IAudioPlayer3Events), typeof(_IAudioPlayer3Events_EventProvider))]
    [TypeLibType((short)16)]
    public interface _IAudioPlayer3Events_Event
    {
        event _IAudioPlayer3Events_EndArrayPlayEventHandler EndArrayPlay;
        event _IAudioPlayer3Events_EndPlayEventHandler EndPlay;
        event _IAudioPlayer3Events_RequestOnLoadArrayEventHandler RequestOnLoadArray;
        event _IAudioPlayer3Events_TimerEventHandler Timer;
    }

    /// <summary>
    /// The events the coclass takes from its source interface (tlbimp declares them on the class).
    /// </summary>
    public partial class AudioPlayer3Class
    {
        public virtual extern int devOutputNum { get; set; }
        public virtual extern int devOutputCount { get; }
        public virtual extern string devOutputName { get; }
        public virtual extern int srcOutputNum { get; set; }
        public virtual extern int srcOutputCount { get; }
        public virtual extern string srcOutputName { get; }
        public virtual extern bool srcVolumeEnabled { get; }
        public virtual extern int srcVolume { get; set; }
        public virtual extern int LevelDynamicRange { get; set; }
        public virtual extern int VariantTypeRangeMode { get; set; }
        public virtual extern event _IAudioPlayer3Events_EndArrayPlayEventHandler EndArrayPlay;
        public virtual extern event _IAudioPlayer3Events_EndPlayEventHandler EndPlay;
        public virtual extern event _IAudioPlayer3Events_RequestOnLoadArrayEventHandler RequestOnLoadArray;
        public virtual extern event _IAudioPlayer3Events_TimerEventHandler Timer;
    }

    /// <summary>
    /// C# cannot let the add_/remove_ methods stand for the interface's event accessors, so each
    /// event hands on to them here.
    /// </summary>
    internal sealed partial class _IAudioPlayer3Events_EventProvider
    {
        event _IAudioPlayer3Events_EndArrayPlayEventHandler _IAudioPlayer3Events_Event.EndArrayPlay { add { add_EndArrayPlay(value); } remove { remove_EndArrayPlay(value); } }
        event _IAudioPlayer3Events_EndPlayEventHandler _IAudioPlayer3Events_Event.EndPlay { add { add_EndPlay(value); } remove { remove_EndPlay(value); } }
        event _IAudioPlayer3Events_RequestOnLoadArrayEventHandler _IAudioPlayer3Events_Event.RequestOnLoadArray { add { add_RequestOnLoadArray(value); } remove { remove_RequestOnLoadArray(value); } }
        event _IAudioPlayer3Events_TimerEventHandler _IAudioPlayer3Events_Event.Timer { add { add_Timer(value); } remove { remove_Timer(value); } }
    }
}
