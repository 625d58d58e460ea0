/*
 * Lists the arrangement values 0 to 2 that are passed to the control.
 */
namespace MSComctlLib {
    using System.Runtime.InteropServices;
    
    
    [Guid("BDD1F041-858B-11D1-B16A-00C0F0283628")]
    public enum ListArrangeConstants {
        lvwNone = 0,
        lvwAutoLeft = 1,
        lvwAutoTop = 2,
    }
}
