/*
 * Relays callbacks of the NorviTix _DNCTWavRecordEvents interface to an AxVELRETORWavRecord
 * wrapper. Each interface method wraps its arguments in an event-args object, or a plain
 * System.EventArgs when it has none. It then passes that object to the parent's matching RaiseOn
 * method. The parent, not this relay, is given as the sender. The parent is the only state, and
 * the constructor must set it before any callback arrives.
 */
namespace AxNorviTix
{   
    /// <summary>
    /// With ClassInterfaceType.None, COM interop generates no class interface, so COM clients reach
    /// this object only through the interfaces it implements.
    /// </summary>
    [System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]
    public class AxVELRETORWavRecordEventMulticaster : NorviTix._DNCTWavRecordEvents
    {
        /// <summary>
        /// Assigned only in the constructor and never null-checked, so a null parent makes every
        /// callback throw NullReferenceException.
        /// </summary>
        private AxVELRETORWavRecord parent;
        
        public AxVELRETORWavRecordEventMulticaster(AxVELRETORWavRecord parent)
        {
            this.parent = parent;
        }
        
        public virtual void GainChange()
        {
            System.EventArgs e = new System.EventArgs();
            parent.RaiseOnGainChange(parent, e);
        }
        
        public virtual void EndPlay()
        {
            System.EventArgs e = new System.EventArgs();
            parent.RaiseOnEndPlay(parent, e);
        }
        
        public virtual void EndRecord()
        {
            System.EventArgs e = new System.EventArgs();
            parent.RaiseOnEndRecord(parent, e);
        }
        
        public virtual void BlockPlay(int block)
        {
            _DNCTWavRecordEvents_BlockPlayEvent e = new _DNCTWavRecordEvents_BlockPlayEvent(block);
            parent.RaiseOnBlockPlay(parent, e);
        }
        
        public virtual void BlockRecord(int block)
        {
            _DNCTWavRecordEvents_BlockRecordEvent e = new _DNCTWavRecordEvents_BlockRecordEvent(block);
            parent.RaiseOnBlockRecord(parent, e);
        }
        
        public virtual void VolumeChange()
        {
            System.EventArgs e = new System.EventArgs();
            parent.RaiseOnVolumeChange(parent, e);
        }
        
        public virtual void Errors(short errorCode, string errorName)
        {
            // The error code and name travel together in one event object, so a handler sees both.
            _DNCTWavRecordEvents_ErrorsEvent e = new _DNCTWavRecordEvents_ErrorsEvent(errorCode, errorName);
            parent.RaiseOnErrors(parent, e);
        }
        
        public virtual void AccuStart()
        {
            System.EventArgs e = new System.EventArgs();
            parent.RaiseOnAccuStart(parent, e);
        }
        
        public virtual void AccuStop()
        {
            System.EventArgs e = new System.EventArgs();
            parent.RaiseOnAccuStop(parent, e);
        }
        
        public virtual void LevelPlay(short levelLeft, short levelRight)
        {
            // The left and right levels stay separate values in the event rather than being
            // combined.
            _DNCTWavRecordEvents_LevelPlayEvent e = new _DNCTWavRecordEvents_LevelPlayEvent(levelLeft, levelRight);
            parent.RaiseOnLevelPlay(parent, e);
        }
        
        public virtual void LevelRecord(short levelLeft, short levelRight)
        {
            _DNCTWavRecordEvents_LevelRecordEvent e = new _DNCTWavRecordEvents_LevelRecordEvent(levelLeft, levelRight);
            parent.RaiseOnLevelRecord(parent, e);
        }
    }
}
