/*
 * Connects .NET code to a COM component: one class receives the component's events, and the other
 * calls into it. Event calls arrive through the sink class's interface methods. Each event is
 * passed on to its delegate field only when that field is set, so an event with no handler is
 * dropped without error. The component class has no managed method bodies. Each call goes to the
 * COM object by the DispId on the member, and the two classes share no state.
 */
namespace NorviTix {
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;


    /// <summary>
    /// Hidden from the type library and exposing no class interface, so COM sees only the event
    /// interface it implements. The delegate fields are public so code outside the class can attach
    /// handlers directly.
    /// </summary>
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    [ClassInterface(ClassInterfaceType.None)]
    public sealed class _DNCTWavRecordEvents_SinkHelper : _DNCTWavRecordEvents {
        
        /// <summary>
        /// One delegate per event, where null means no handler. Assigning a field replaces whatever
        /// handler it held, unless the caller combines delegates before assigning.
        /// </summary>
        public _DNCTWavRecordEvents_GainChangeEventHandler m_GainChangeDelegate;
        public _DNCTWavRecordEvents_EndPlayEventHandler m_EndPlayDelegate;
        public _DNCTWavRecordEvents_EndRecordEventHandler m_EndRecordDelegate;
        public _DNCTWavRecordEvents_BlockPlayEventHandler m_BlockPlayDelegate;
        public _DNCTWavRecordEvents_BlockRecordEventHandler m_BlockRecordDelegate;
        public _DNCTWavRecordEvents_VolumeChangeEventHandler m_VolumeChangeDelegate;
        public _DNCTWavRecordEvents_ErrorsEventHandler m_ErrorsDelegate;
        public _DNCTWavRecordEvents_AccuStartEventHandler m_AccuStartDelegate;
        public _DNCTWavRecordEvents_AccuStopEventHandler m_AccuStopDelegate;
        public _DNCTWavRecordEvents_LevelPlayEventHandler m_LevelPlayDelegate;
        public _DNCTWavRecordEvents_LevelRecordEventHandler m_LevelRecordDelegate;
        
        /// <summary>
        /// Set to 0 by the constructor; any other value has to be written from outside this class.
        /// </summary>
        public int m_dwCookie;
        
        /// <summary>
        /// Internal, so only code in this assembly can create a sink. Every delegate starts null,
        /// so events are ignored until a handler is assigned.
        /// </summary>
        internal _DNCTWavRecordEvents_SinkHelper() {
            this.m_dwCookie = 0;
            this.m_GainChangeDelegate = null;
            this.m_EndPlayDelegate = null;
            this.m_EndRecordDelegate = null;
            this.m_BlockPlayDelegate = null;
            this.m_BlockRecordDelegate = null;
            this.m_VolumeChangeDelegate = null;
            this.m_ErrorsDelegate = null;
            this.m_AccuStartDelegate = null;
            this.m_AccuStopDelegate = null;
            this.m_LevelPlayDelegate = null;
            this.m_LevelRecordDelegate = null;
        }
        
        /// <summary>
        /// Same pattern as every event method below: test the field, skip when null, otherwise
        /// invoke it with the arguments unchanged.
        /// </summary>
        public void GainChange() {
            if ((this.m_GainChangeDelegate != null)) {
                this.m_GainChangeDelegate();
            }
        }
        
        public void EndPlay() {
            if ((this.m_EndPlayDelegate != null)) {
                this.m_EndPlayDelegate();
            }
        }
        
        public void EndRecord() {
            if ((this.m_EndRecordDelegate != null)) {
                this.m_EndRecordDelegate();
            }
        }
        
        /// <summary>
        /// The int from the component is forwarded as is; no range check is made here.
        /// </summary>
        public void BlockPlay(int a) {
            if ((this.m_BlockPlayDelegate != null)) {
                this.m_BlockPlayDelegate(a);
            }
        }
        
        public void BlockRecord(int a) {
            if ((this.m_BlockRecordDelegate != null)) {
                this.m_BlockRecordDelegate(a);
            }
        }
        
        public void VolumeChange() {
            if ((this.m_VolumeChangeDelegate != null)) {
                this.m_VolumeChangeDelegate();
            }
        }
        
        /// <summary>
        /// Both values go straight to the handler, and the string is passed exactly as received,
        /// null included.
        /// </summary>
        public void Errors(short a, string b) {
            if ((this.m_ErrorsDelegate != null)) {
                this.m_ErrorsDelegate(a, b);
            }
        }
        
        public void AccuStart() {
            if ((this.m_AccuStartDelegate != null)) {
                this.m_AccuStartDelegate();
            }
        }
        
        public void AccuStop() {
            if ((this.m_AccuStopDelegate != null)) {
                this.m_AccuStopDelegate();
            }
        }
        
        /// <summary>
        /// The two shorts reach the handler in the order a, b, just as the component supplied them.
        /// </summary>
        public void LevelPlay(short a, short b) {
            if ((this.m_LevelPlayDelegate != null)) {
                this.m_LevelPlayDelegate(a, b);
            }
        }
        
        public void LevelRecord(short a, short b) {
            if ((this.m_LevelRecordDelegate != null)) {
                this.m_LevelRecordDelegate(a, b);
            }
        }
    }

    
    [ComImport()]
    [Guid("73CA0EA6-D4B4-11D3-9E76-00C0DF8122B9")]
    [TypeLibType(TypeLibTypeFlags.FCanCreate | TypeLibTypeFlags.FControl)]
    [ClassInterface(ClassInterfaceType.None)]
    [ComSourceInterfaces(typeof(NorviTix._DNCTWavRecordEvents))]
    public partial class VELRETORWavRecordClass : _DNCTWavRecord, VELRETORWavRecord, _DNCTWavRecordEvents_Event {
        
        /// <summary>
        /// Members with no body are carried by the runtime to the COM object using the DispId
        /// shown. These numbers must match the component's, so renaming a method is harmless but
        /// changing a DispId is not. The file name is marshalled as a BSTR.
        /// </summary>
        [DispId(58)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern void Play([MarshalAs(UnmanagedType.BStr)] string fileName);

        [DispId(59)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern void Record([MarshalAs(UnmanagedType.BStr)] string fileName);

        [DispId(60)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern void Stop();

        [DispId(61)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern void Pause();

        [DispId(62)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern void Continue();

        /// <summary>
        /// The offset and origin go out as int and short in that order. Any meaning of Origin is
        /// decided by the component, not here.
        /// </summary>
        [DispId(63)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern void Seek(
                        [In()] int BlocksOffset, 
                        [In()] short Origin);
        
        /// <summary>
        /// No arithmetic happens in managed code; the component does the conversion and its int
        /// result is returned as is.
        /// </summary>
        [DispId(64)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern int BlockToSec([In()] int Block);

        [DispId(65)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern int SecToBlock([In()] int Millisec);

        /// <summary>
        /// The file name is marshalled as a BSTR, the same as for Play and Record.
        /// </summary>
        [DispId(66)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern void SetFormatLikeSample([MarshalAs(UnmanagedType.BStr)] string fileName);

        /// <summary>
        /// Takes no arguments; the component's int result is returned without any check.
        /// </summary>
        [DispId(67)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern int SetFormatFromMenu();
    }
}
