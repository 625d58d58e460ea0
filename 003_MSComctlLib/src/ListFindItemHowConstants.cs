/*
 * Selects whole or partial matching, as 0 and 1, for item searches.
 */
namespace MSComctlLib {
    using System.Runtime.InteropServices;
    
    
    [Guid("BDD1F048-858B-11D1-B16A-00C0F0283628")]
    public enum ListFindItemHowConstants {
        lvwWhole = 0,
        lvwPartial = 1,
    }
}
