/*
 * Builds a small PVM archive in memory and checks that GetTextures decodes it, that p returns null
 * without throwing, and that DrawImageOriginalSize draws at pixel size. The assembly attribute
 * makes xUnit run all test classes here, PhysicsEditorTests included, one at a time.
 */
using System;
using System.Collections.ObjectModel;
using System.Drawing;
using System.IO;
using System.Linq;
using System.Text;
using PluginSystem;
using Xunit;

[assembly: CollectionBehavior(DisableTestParallelization = true)]

namespace Tests
{
    public class PluginSystemTests
    {
        static byte[] Chunk(string id, byte[] body)
        {
            // A 4-byte ASCII id, then the body length as a little-endian 32-bit number, then the
            // body: the layout the PVM and VrFile readers step over.
            return Encoding.ASCII.GetBytes(id).Concat(BitConverter.GetBytes(body.Length)).Concat(body).ToArray();
        }

        // A PVRT chunk whose pixel number i holds the value pixel(i).
        static byte[] Pvrt(byte pixelFormat, byte dataFormat, int width, int height, Func<int, int> pixel)
        {
            // Pixel format, data format, two padding bytes, then width and height as 16-bit
            // numbers whose high bytes are 0, so sizes stay below 256.
            byte[] header = { pixelFormat, dataFormat, 0, 0, (byte)width, 0, (byte)height, 0 };
            return Chunk("PVRT", header.Concat(Enumerable.Range(0, width * height).SelectMany(i => BitConverter.GetBytes((ushort)pixel(i)))).ToArray());
        }

        [Fact]
        public void GetTexturesDecodesTwiddledAndRectangleTextures()
        {
            // Flags 0x8: each table entry is a number and a 28-byte name.
            byte[] table = BitConverter.GetBytes((ushort)0x8).Concat(BitConverter.GetBytes((ushort)2)).Concat(new byte[2 * 30]).ToArray();
            // The table is 64 bytes, so the first texture starts at 8 + 64 = 72; the GBIX chunk
            // before it is skipped by its length.
            byte[] archive = Encoding.ASCII.GetBytes("PVMH").Concat(BitConverter.GetBytes(table.Length)).Concat(table)
                .Concat(Chunk("GBIX", new byte[8])).Concat(Pvrt(2, 0x01, 4, 4, i => 0xF000 | i))   // ARGB4444, blue = place
                .Concat(Pvrt(1, 0x09, 4, 2, i => i)).ToArray();                                    // RGB565, blue = place
            string path = Path.GetTempFileName();
            File.WriteAllBytes(path, archive);

            Collection<Bitmap> textures = Module1.GetTextures(path);

            Assert.Equal(2, textures.Count);
            Assert.Equal(new Size(4, 4), textures[0].Size);
            Assert.Equal(new Size(4, 2), textures[1].Size);
            // ARGB4444 expands 4 bits to 8 by multiplying by 17. Twiddling puts x's bit 0 at index
            // bit 1 and y's bit 0 at index bit 0, so (1,0) is pixel 2, (0,1) is pixel 1 and (2,1)
            // is 8 + 1 = 9, giving blues of 34, 17 and 153.
            Assert.Equal(Color.FromArgb(255, 0, 0, 2 * 17), textures[0].GetPixel(1, 0));
            Assert.Equal(Color.FromArgb(255, 0, 0, 1 * 17), textures[0].GetPixel(0, 1));
            Assert.Equal(Color.FromArgb(255, 0, 0, 9 * 17), textures[0].GetPixel(2, 1));
            // RGB565 rectangle data is read row by row, so (1,0) is pixel 1 and (2,1) is 1 × 4 + 2
            // = 6; 5-bit blue expands as value × 255 / 31, giving 8 and 49, and alpha is always
            // full.
            Assert.Equal(Color.FromArgb(255, 0, 0, 1 * 255 / 31), textures[1].GetPixel(1, 0));
            Assert.Equal(Color.FromArgb(255, 0, 0, 6 * 255 / 31), textures[1].GetPixel(2, 1));
        }

        [Fact]
        public void PEncodesABitmapWithoutThrowing()
        {
            // p returns null as shown, so the check is only that no exception is thrown.
            Assert.Null(Module1.p(new Bitmap(2, 2)));
        }

        [Fact]
        public void DrawImageOriginalSizeIgnoresResolution()
        {
            Bitmap image = new Bitmap(12, 6);
            image.SetResolution(192, 192);
            using (Graphics g = Graphics.FromImage(image))
                g.Clear(Color.Red);
            Bitmap surface = new Bitmap(40, 40);
            using (Graphics g = Graphics.FromImage(surface))
                Module1.DrawImageOriginalSize(g, image, 5, 5);

            // A 12×6 image drawn at (5,5) must cover x 5 to 16 and y 5 to 10 whatever its 192 dpi,
            // leaving x 17 and y 11 transparent.
            Assert.Equal(Color.Red.ToArgb(), surface.GetPixel(16, 10).ToArgb());
            Assert.Equal(0, surface.GetPixel(17, 10).A);
            Assert.Equal(0, surface.GetPixel(16, 11).A);
        }
    }
}
