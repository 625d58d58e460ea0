// STAND-IN: a small working replacement for the parts of Microsoft.VisualBasic.Compatibility.VB6
// (not in Mono) that the live-listening window uses: the ProgressBarArray control array, the list
// item with its ItemData, and the CopyArray and GetItemString helpers.
namespace Microsoft.VisualBasic.Compatibility.VB6
{
    using System;
    using System.ComponentModel;
    using System.Windows.Forms;

    /// <summary>A VB6 control array of progress bars, indexed as the designer sets them.</summary>
    public class ProgressBarArray : Component, ISupportInitialize
    {
        private readonly System.Collections.Generic.Dictionary<short, ProgressBar> barras = new System.Collections.Generic.Dictionary<short, ProgressBar>();

        public ProgressBarArray()
        {
        }

        public ProgressBarArray(IContainer container)
        {
            container.Add(this);
        }

        public ProgressBar this[short index]
        {
            get { return barras[index]; }
        }

        public void SetIndex(ProgressBar o, short index)
        {
            barras[index] = o;
        }

        public void BeginInit()
        {
        }

        public void EndInit()
        {
        }
    }

    /// <summary>A list entry with VB6's ItemData.</summary>
    public class ListBoxItem
    {
        public ListBoxItem(string itemString, int itemData)
        {
            ItemString = itemString;
            ItemData = itemData;
        }

        public string ItemString { get; set; }
        public int ItemData { get; set; }

        public override string ToString()
        {
            return ItemString;
        }
    }

    [Microsoft.VisualBasic.CompilerServices.StandardModule]
    public static class Support
    {
        /// <summary>A copy of the array (VB6 array assignment).</summary>
        public static Array CopyArray(Array SourceArray)
        {
            return SourceArray == null ? null : (Array)SourceArray.Clone();
        }

        /// <summary>The text of a list's item.</summary>
        public static string GetItemString(ListControl LB, int Index)
        {
            var lista = LB as ComboBox;
            if (lista != null) return lista.GetItemText(lista.Items[Index]);
            var caixa = (ListBox)LB;
            return caixa.GetItemText(caixa.Items[Index]);
        }
    }
}
