// Stand-in for the VB6 module members of Microsoft.VisualBasic.Compatibility.VB6 (the VB6
// compatibility library) that Lab100's code calls as VB6.CopyArray, VB6.Format, VB6.SetItemString and
// VB6.MouseButtonConstants. The module attribute lets VB reach the members through the namespace.
using System;
using System.Windows.Forms;
using Microsoft.VisualBasic.CompilerServices;

namespace Microsoft.VisualBasic.Compatibility.VB6
{
    /// <summary>The VB6 mouse button value (MouseButtons.Left divided by &amp;H100000).</summary>
    public enum MouseButtonConstants
    {
        LeftButton = 1
    }

    [StandardModule]
    public static class Support
    {
        /// <summary>A copy of an array (VB6 array assignment copies); anything else is returned as it is.</summary>
        public static object CopyArray(object sourceArray) =>
            sourceArray is Array array ? array.Clone() : sourceArray;

        /// <summary>VB6 Format: the value formatted by the VB format string.</summary>
        public static string Format(object expression, string style = "") => Strings.Format(expression, style);

        /// <summary>Replaces the text of a list box item.</summary>
        public static void SetItemString(ListBox list, int index, string item)
        {
            list.Items[index] = item;
        }
    }
}
