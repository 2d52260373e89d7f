// Stand-in for the VrSharp texture decoder, which no registry serves: it decodes a PVR
// texture's 16-bit pixels (square twiddled or rectangle) to 32-bit ARGB.
using System;
using System.IO;
using System.Text;

namespace VrSharp
{
    public class VrFile
    {
        int width, height;
        byte[] pixels = new byte[0];

        public VrFile()
        {
        }

        public VrFile(byte[] texture)
        {
            int p = Encoding.ASCII.GetString(texture, 0, 4) == "GBIX" ? 8 + BitConverter.ToInt32(texture, 4) : 0;
            if (Encoding.ASCII.GetString(texture, p, 4) != "PVRT")
                throw new InvalidDataException("No PVRT chunk");
            byte pixelFormat = texture[p + 8], dataFormat = texture[p + 9];
            width = BitConverter.ToUInt16(texture, p + 12);
            height = BitConverter.ToUInt16(texture, p + 14);
            if (pixelFormat > 2)
                throw new NotSupportedException("Pixel format " + pixelFormat);
            // This stub decodes only data format 0x01 (square twiddled) and 0x09 (rectangle), and
            // throws NotSupportedException for any other. The VrSharp library also decodes further
            // PVR data formats, such as VQ-compressed and palettized textures.
            if (dataFormat != 0x01 && dataFormat != 0x09)
                throw new NotSupportedException("Data format 0x" + dataFormat.ToString("X2"));

            pixels = new byte[width * height * 4];
            for (int y = 0; y < height; y++)
                for (int x = 0; x < width; x++)
                {
                    int index = dataFormat == 0x01 ? Twiddle(x, y) : y * width + x;
                    uint argb = ToArgb(pixelFormat, BitConverter.ToUInt16(texture, p + 16 + index * 2));
                    BitConverter.GetBytes(argb).CopyTo(pixels, (y * width + x) * 4);
                }
        }

        // y's bits go to the even places and x's bits to the odd ones.
        static int Twiddle(int x, int y)
        {
            int index = 0;
            for (int bit = 0; (1 << bit) <= Math.Max(x, y); bit++)
                index |= ((y >> bit) & 1) << (2 * bit) | ((x >> bit) & 1) << (2 * bit + 1);
            return index;
        }

        static uint Expand(int value, int bits)
        {
            return (uint)(value * 255 / ((1 << bits) - 1));
        }

        static uint ToArgb(byte pixelFormat, ushort v)
        {
            switch (pixelFormat)
            {
                case 0: // ARGB1555
                    return ((v & 0x8000) != 0 ? 0xFF000000 : 0) | Expand(v >> 10 & 31, 5) << 16 | Expand(v >> 5 & 31, 5) << 8 | Expand(v & 31, 5);
                case 1: // RGB565
                    return 0xFF000000 | Expand(v >> 11 & 31, 5) << 16 | Expand(v >> 5 & 63, 6) << 8 | Expand(v & 31, 5);
                default: // ARGB4444
                    return Expand(v >> 12 & 15, 4) << 24 | Expand(v >> 8 & 15, 4) << 16 | Expand(v >> 4 & 15, 4) << 8 | Expand(v & 15, 4);
            }
        }

        public byte[] GetDecompressedData()
        {
            return pixels;
        }

        public int GetWidth()
        {
            return width;
        }

        public int GetHeight()
        {
            return height;
        }
    }
}
