/*
 * Gives the column alignment values; note that center is 2, after right at 1.
 */
namespace MSComctlLib {
    using System.Runtime.InteropServices;
    
    
    [Guid("BDD1F046-858B-11D1-B16A-00C0F0283628")]
    public enum ListColumnAlignmentConstants {
        lvwColumnLeft = 0,
        lvwColumnRight = 1,
        lvwColumnCenter = 2,
    }
}
