// Stand-in for QRCodeEncoderDecoderLibrary: QREncoder encodes text into a QR module matrix (through
// ZXing.Net) and QRCodeToBitmap draws it. Only the members the program calls.
using System.Collections.Generic;
using System.Drawing;
using ZXing;
using ZXing.QrCode;
using ZXing.QrCode.Internal;

namespace QRCodeEncoderDecoderLibrary
{
    public enum ErrorCorrection
    {
        L,
        M,
        Q,
        H,
    }

    public class QREncoder
    {
        /// <summary>The dark (True) and light modules, without the quiet zone.</summary>
        public bool[,] QRCodeMatrix { get; private set; }
        public int QRCodeDimension { get; private set; }

        public bool[,] Encode(ErrorCorrection errorCorrection, string text)
        {
            var hints = new Dictionary<EncodeHintType, object>
            {
                { EncodeHintType.ERROR_CORRECTION, Level(errorCorrection) },
                { EncodeHintType.CHARACTER_SET, "UTF-8" },
                { EncodeHintType.MARGIN, 0 },
            };
            var matrix = new QRCodeWriter().encode(text, BarcodeFormat.QR_CODE, 0, 0, hints);
            QRCodeDimension = matrix.Width;
            QRCodeMatrix = new bool[matrix.Width, matrix.Height];
            for (int row = 0; row < matrix.Height; row++)
                for (int col = 0; col < matrix.Width; col++)
                    QRCodeMatrix[row, col] = matrix[col, row];
            return QRCodeMatrix;
        }

        private static ErrorCorrectionLevel Level(ErrorCorrection e)
        {
            switch (e)
            {
                case ErrorCorrection.L: return ErrorCorrectionLevel.L;
                case ErrorCorrection.Q: return ErrorCorrectionLevel.Q;
                case ErrorCorrection.H: return ErrorCorrectionLevel.H;
                default: return ErrorCorrectionLevel.M;
            }
        }
    }

    public static class QRCodeToBitmap
    {
        /// <summary>Black modules of moduleSize pixels on white, with quietZone white pixels round them.</summary>
        public static Bitmap CreateBitmap(QREncoder encoder, int moduleSize, int quietZone)
        {
            int dim = encoder.QRCodeDimension;
            int side = dim * moduleSize + 2 * quietZone;
            var bmp = new Bitmap(side, side);
            using (var g = Graphics.FromImage(bmp))
            {
                g.Clear(Color.White);
                for (int row = 0; row < dim; row++)
                    for (int col = 0; col < dim; col++)
                        if (encoder.QRCodeMatrix[row, col])
                            g.FillRectangle(Brushes.Black, quietZone + col * moduleSize, quietZone + row * moduleSize, moduleSize, moduleSize);
            }
            return bmp;
        }
    }
}
