// Stand-in for the VB6 compatibility library's Support module (Microsoft.VisualBasic.Compatibility.VB6.Support), which can't be had here.
// A standard module, so VB callers reach its members as VB6.X as well as VB6.Support.X.
using System.Drawing;
using System.Windows.Forms;
using Microsoft.VisualBasic.CompilerServices;

namespace Microsoft.VisualBasic.Compatibility.VB6
{
    [StandardModule]
    public static class Support
    {
        const double TwipsPerInch = 1440;
        static readonly float DpiX, DpiY;

        static Support()
        {
            try { using (var g = Graphics.FromHwnd(System.IntPtr.Zero)) { DpiX = g.DpiX; DpiY = g.DpiY; } }
            catch (System.Exception) { DpiX = DpiY = 96; }
        }

        public static string Format(object expression, string style = "") => Strings.Format(expression, style);

        public static double TwipsToPixelsX(double twips) => twips * DpiX / TwipsPerInch;
        public static double TwipsToPixelsY(double twips) => twips * DpiY / TwipsPerInch;
        public static double PixelsToTwipsX(double pixels) => pixels * TwipsPerInch / DpiX;
        public static double PixelsToTwipsY(double pixels) => pixels * TwipsPerInch / DpiY;

        /// <summary>The same font with another GDI character set (128 = Shift-JIS).</summary>
        public static Font FontChangeGdiCharSet(Font font, byte gdiCharSet) =>
            new Font(font.FontFamily, font.Size, font.Style, font.Unit, gdiCharSet, font.GdiVerticalFont);

        /// <summary>Replaces the text of entry index of a ListBox or ComboBox.</summary>
        public static void SetItemString(Control list, int index, string text)
        {
            if (list is ComboBox combo) combo.Items[index] = text;
            else ((ListBox)list).Items[index] = text;
        }

        public static string GetItemString(Control list, int index) =>
            list is ComboBox combo ? combo.GetItemText(combo.Items[index]) : ((ListBox)list).GetItemText(((ListBox)list).Items[index]);
    }
}
