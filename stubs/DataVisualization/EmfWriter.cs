// Stand-in replacement for Mono's unimplemented System.Windows.Forms.DataVisualization charting,
// written for this program: writes an enhanced metafile (EMF) holding one bitmap, because Mono's
// GDI+ cannot record metafiles (Chart.SaveImage with ChartImageFormat.Emf).
using System.Drawing;
using System.Drawing.Imaging;
using System.IO;
using System.Runtime.InteropServices;

namespace System.Windows.Forms.DataVisualization.Charting
{
    internal static class EmfWriter
    {
        private const int EMR_HEADER = 1, EMR_EOF = 14, EMR_STRETCHDIBITS = 81;
        private const int HeaderSize = 108, StretchFixed = 80, BmiSize = 40, EofSize = 20;

        /// <summary>Writes the bitmap (24 bpp) as a metafile whose frame is width x height pixels at 96 dpi.</summary>
        public static void Write(Stream s, Bitmap bmp, int width, int height)
        {
            int bw = bmp.Width, bh = bmp.Height;
            int stride = ((bw * 24 + 31) / 32) * 4;
            int bitsSize = stride * bh;
            var bits = new byte[bitsSize];
            var data = bmp.LockBits(new Rectangle(0, 0, bw, bh), ImageLockMode.ReadOnly, PixelFormat.Format24bppRgb);
            try
            {
                // Device-independent bitmaps run bottom-up.
                var row = new byte[Math.Abs(data.Stride)];
                for (int y = 0; y < bh; y++)
                {
                    Marshal.Copy(data.Scan0 + y * data.Stride, row, 0, Math.Min(row.Length, stride));
                    Buffer.BlockCopy(row, 0, bits, (bh - 1 - y) * stride, Math.Min(row.Length, stride));
                }
            }
            finally { bmp.UnlockBits(data); }

            int stretchSize = StretchFixed + BmiSize + bitsSize;
            int total = HeaderSize + stretchSize + EofSize;
            var w = new BinaryWriter(s);

            // EMR_HEADER
            w.Write(EMR_HEADER); w.Write(HeaderSize);
            w.Write(0); w.Write(0); w.Write(width - 1); w.Write(height - 1);                 // bounds (device pixels)
            w.Write(0); w.Write(0); w.Write(width * 2540 / 96); w.Write(height * 2540 / 96); // frame (0.01 mm)
            w.Write(0x464D4520);                                                             // " EMF"
            w.Write(0x10000);                                                                // version
            w.Write(total);                                                                  // bytes
            w.Write(3);                                                                      // records
            w.Write((short)1); w.Write((short)0);                                            // handles, reserved
            w.Write(0); w.Write(0); w.Write(0);                                              // description, palette
            w.Write(1920); w.Write(1080);                                                    // reference device (pixels)
            w.Write(508); w.Write(286);                                                      // reference device (mm)
            w.Write(0); w.Write(0); w.Write(0);                                              // no pixel format, not OpenGL
            w.Write(508000); w.Write(285750);                                                // reference device (micrometres)

            // EMR_STRETCHDIBITS
            w.Write(EMR_STRETCHDIBITS); w.Write(stretchSize);
            w.Write(0); w.Write(0); w.Write(width - 1); w.Write(height - 1);                 // bounds
            w.Write(0); w.Write(0);                                                          // destination x, y
            w.Write(0); w.Write(0); w.Write(bw); w.Write(bh);                                // source rectangle
            w.Write(StretchFixed); w.Write(BmiSize);                                         // bitmap header offset, size
            w.Write(StretchFixed + BmiSize); w.Write(bitsSize);                              // bits offset, size
            w.Write(0);                                                                      // DIB_RGB_COLORS
            w.Write(0x00CC0020);                                                             // SRCCOPY
            w.Write(width); w.Write(height);                                                 // destination size
            // BITMAPINFOHEADER
            w.Write(BmiSize); w.Write(bw); w.Write(bh); w.Write((short)1); w.Write((short)24);
            w.Write(0); w.Write(bitsSize); w.Write(3780); w.Write(3780); w.Write(0); w.Write(0);
            w.Write(bits);

            // EMR_EOF
            w.Write(EMR_EOF); w.Write(EofSize); w.Write(0); w.Write(16); w.Write(EofSize);
            w.Flush();
        }
    }
}
