/*
 * Lists the two label-editing modes, numbered 0 and 1, for the control.
 */
namespace MSComctlLib {
    using System.Runtime.InteropServices;
    
    
    [Guid("C74190B0-8589-11D1-B16A-00C0F0283628")]
    public enum LabelEditConstants {
        tvwAutomatic = 0,
        tvwManual = 1,
    }
}
