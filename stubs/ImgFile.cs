// Stand-in for the ImgSharp image library, which no registry serves: it encodes and reads
// images through System.Drawing.
using System.Drawing;
using System.Drawing.Imaging;
using System.IO;
using System.Runtime.InteropServices;

namespace ImgSharp
{
    public class ImgFile
    {
        Bitmap bitmap;
        ImageFormat format;

        public ImgFile(byte[] pixels, int width, int height, ImageFormat format)
        {
            bitmap = new Bitmap(width, height, PixelFormat.Format32bppArgb);
            BitmapData data = bitmap.LockBits(new Rectangle(0, 0, width, height), ImageLockMode.WriteOnly, PixelFormat.Format32bppArgb);
            Marshal.Copy(pixels, 0, data.Scan0, pixels.Length);
            bitmap.UnlockBits(data);
            this.format = format;
        }

        public ImgFile(byte[] image)
        {
            bitmap = new Bitmap(new MemoryStream(image));
            format = bitmap.RawFormat;
        }

        public byte[] GetCompressedData()
        {
            MemoryStream s = new MemoryStream();
            bitmap.Save(s, format);
            return s.ToArray();
        }
    }
}
