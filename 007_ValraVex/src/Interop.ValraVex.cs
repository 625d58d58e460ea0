/*
 * Declares the managed view of a native COM audio player so it can be driven from .NET.
 * AudioPlayer3Class binds to the native object, and each extern method has its body supplied by
 * the runtime, which forwards the call by the listed dispatch id. IAudioPlayer3 repeats the same
 * members with the same ids. _IAudioPlayer3Events is the outgoing interface the native object
 * calls back on. The delegate types give each of its four events a managed signature.
 */
namespace ValraVex
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ClassInterface((short)0)]
    [TypeLibType((short)2)]
    [Guid("E2BBC47D-C47E-4A9B-B2C2-05823C52E20B")]
    [ComSourceInterfaces("ValraVex._IAudioPlayer3Events\0\0")]
    [ComImport]
    public partial class AudioPlayer3Class : IAudioPlayer3, AudioPlayer3, _IAudioPlayer3Events_Event
    {
        /// <summary>
        /// InternalCall with extern means no managed body exists; the runtime routes the call to
        /// the native object.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1)]
        [TypeLibFunc((short)0x41)]
        public virtual extern void _OnTimer();

        [DispId(2)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Start([In] int SampleRate = 44100, [In] int Channels = 2, [In] int SampleSize = 0x10, [In] int ChannelsMask = 0);

        [DispId(3)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Stop();

        [DispId(4)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void SendAudioArray([In] ref Array Array);

        [DispId(6)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void GetCurrentArray([In] int Samples, out Array Buffer);

        [DispId(7)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool IsStarted();

        /// <summary>
        /// Shares DispId 0x33 with set_srcAdvancedValue; the SpecialName pair is the get and set
        /// accessor of one indexed property, with the value marshaled as a VARIANT.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [SpecialName]
        [DispId(0x33)]
        [return: MarshalAs(UnmanagedType.Struct)]
        public virtual extern object get_srcAdvancedValue([In] int index);

        /// <summary>
        /// Setter half of the same indexed property; pVal travels as a VARIANT, so any value the
        /// native side accepts can be passed as object.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [SpecialName]
        [DispId(0x33)]
        public virtual extern void set_srcAdvancedValue([In] int index, [In, MarshalAs(UnmanagedType.Struct)] object pVal);

        /// <summary>
        /// Named parameters travel as a BSTR name with a VARIANT value; GetAdditionalParam reads
        /// them back under the next dispatch id.
        /// </summary>
        [DispId(180)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void SetAdditionalParam([In, MarshalAs(UnmanagedType.BStr)] string ParamName, [In, MarshalAs(UnmanagedType.Struct)] object ParamValue);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0xb5)]
        [return: MarshalAs(UnmanagedType.Struct)]
        public virtual extern object GetAdditionalParam([In, MarshalAs(UnmanagedType.BStr)] string ParamName);

        /// <summary>
        /// Both arguments are marshaled as BSTRs.
        /// </summary>
        [DispId(200)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Register([In, MarshalAs(UnmanagedType.BStr)] string strUser, [In, MarshalAs(UnmanagedType.BStr)] string strPassword);
    }

    /// <summary>
    /// Carries the same members and dispatch ids as AudioPlayer3Class, so a call made through
    /// either one reaches the same native entry.
    /// </summary>
    [ComImport]
    [TypeLibType((short)0x10c0)]
    [Guid("53A3813B-F1E5-476D-913F-AC5CCC9749E7")]
    public interface IAudioPlayer3
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1)]
        [TypeLibFunc((short)0x41)]
        void _OnTimer();

        [DispId(2)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void Start([In] int SampleRate = 44100, [In] int Channels = 2, [In] int SampleSize = 0x10, [In] int ChannelsMask = 0);

        [DispId(3)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void Stop();

        [DispId(4)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void SendAudioArray([In] ref Array Array);

        [DispId(6)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void GetCurrentArray([In] int Samples, out Array Buffer);

        [DispId(7)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        bool IsStarted();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [SpecialName]
        [DispId(0x33)]
        [return: MarshalAs(UnmanagedType.Struct)]
        object get_srcAdvancedValue([In] int index);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [SpecialName]
        [DispId(0x33)]
        void set_srcAdvancedValue([In] int index, [In, MarshalAs(UnmanagedType.Struct)] object pVal);

        [DispId(180)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void SetAdditionalParam([In, MarshalAs(UnmanagedType.BStr)] string ParamName, [In, MarshalAs(UnmanagedType.Struct)] object ParamValue);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0xb5)]
        [return: MarshalAs(UnmanagedType.Struct)]
        object GetAdditionalParam([In, MarshalAs(UnmanagedType.BStr)] string ParamName);

        [DispId(200)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void Register([In, MarshalAs(UnmanagedType.BStr)] string strUser, [In, MarshalAs(UnmanagedType.BStr)] string strPassword);
    }

    /// <summary>
    /// The native object calls out through this interface; a subscriber supplies an object that
    /// implements it.
    /// </summary>
    [ComImport]
    [TypeLibType((short)0x1000)]
    [InterfaceType((short)2)]
    [Guid("830AB160-FDAA-4A4E-BCCC-2D3C3FAC0915")]
    public interface _IAudioPlayer3Events
    {
        [DispId(1)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void EndArrayPlay();

        /// <summary>
        /// CurrentSamples arrives as a VARIANT, and LevelArray by reference, so a handler may
        /// replace the array the caller sees.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(3)]
        void Timer([In, MarshalAs(UnmanagedType.Struct)] object CurrentSamples, [In] ref Array LevelArray);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(4)]
        void RequestOnLoadArray();

        [DispId(5)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void EndPlay();
    }

    /// <summary>
    /// Each delegate matches one event method's signature and is kept out of COM export by
    /// ComVisible(false).
    /// </summary>
    [ComVisible(false)]
    public delegate void _IAudioPlayer3Events_EndArrayPlayEventHandler();

    [ComVisible(false)]
    public delegate void _IAudioPlayer3Events_EndPlayEventHandler();

    [ComVisible(false)]
    public delegate void _IAudioPlayer3Events_RequestOnLoadArrayEventHandler();

    [ComVisible(false)]
    public delegate void _IAudioPlayer3Events_TimerEventHandler([In, MarshalAs(UnmanagedType.Struct)] object CurrentSamples, [In] ref Array LevelArray);
}
