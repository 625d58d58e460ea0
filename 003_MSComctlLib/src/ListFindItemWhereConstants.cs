/*
 * Selects which item field a search looks in: text 0, subitem 1, tag 2.
 */
namespace MSComctlLib {
    using System.Runtime.InteropServices;
    
    
    [Guid("BDD1F047-858B-11D1-B16A-00C0F0283628")]
    public enum ListFindItemWhereConstants {
        lvwText = 0,
        lvwSubItem = 1,
        lvwTag = 2,
    }
}
