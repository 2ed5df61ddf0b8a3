// Stand-in for BarcodeLib's Linear encoder: draws a linear barcode of the given type, text, colours
// and pixel size, encoded by ZXing.Net. Only the members the program calls.
using System;
using System.Drawing;
using ZXing;
using ZXing.Common;

namespace BarcodeLib.Barcode
{
    public enum Type
    {
        Code128,
        Code39,
        EAN13,
    }

    public class Linear
    {
        public Image Encode(Type type, string data, Color foreColor, Color backColor, int width, int height)
        {
            var hints = new System.Collections.Generic.Dictionary<EncodeHintType, object> { { EncodeHintType.MARGIN, 0 } };
            BitMatrix matrix = new MultiFormatWriter().encode(data, Format(type), width, height, hints);
            var bmp = new Bitmap(matrix.Width, matrix.Height);
            using (var g = Graphics.FromImage(bmp))
            using (var bar = new SolidBrush(foreColor))
            {
                g.Clear(backColor);
                for (int x = 0; x < matrix.Width; x++)
                    if (matrix[x, 0]) g.FillRectangle(bar, x, 0, 1, matrix.Height);
            }
            return bmp;
        }

        private static BarcodeFormat Format(Type type)
        {
            switch (type)
            {
                case Type.Code39: return BarcodeFormat.CODE_39;
                case Type.EAN13: return BarcodeFormat.EAN_13;
                default: return BarcodeFormat.CODE_128;
            }
        }
    }
}
