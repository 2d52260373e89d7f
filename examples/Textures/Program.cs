/*
 * Reads every texture of the archive named by the first argument, draws them left to right on one
 * sheet, and saves the sheet as PNG to the second path, returning 1 when the argument count is not
 * two.
 */
using System;
using System.Collections.ObjectModel;
using System.Drawing;
using System.Drawing.Imaging;
using PluginSystem;

namespace Textures
{
    /// <summary>
    /// Draws every texture of a PVM archive side by side and saves them as one PNG.
    /// </summary>
    static class Program
    {
        static int Main(string[] args)
        {
            if (args.Length != 2)
            {
                Console.WriteLine("Usage: Textures.exe ARCHIVE.pvm OUT.png");
                return 1;
            }
            Collection<Bitmap> textures = Module1.GetTextures(args[0]);
            // Height starts at 1, and width is raised to 1 below, so an empty archive still gives
            // a 1×1 sheet, since Bitmap rejects zero sizes; textures of 4×4 and 4×2 give an 8×4
            // sheet.
            int width = 0, height = 1;
            foreach (Bitmap texture in textures)
            {
                width += texture.Width;
                height = Math.Max(height, texture.Height);
            }
            Bitmap sheet = new Bitmap(Math.Max(width, 1), height);
            using (Graphics g = Graphics.FromImage(sheet))
            {
                int x = 0;
                foreach (Bitmap texture in textures)
                {
                    Module1.DrawImageOriginalSize(g, texture, x, 0);
                    x += texture.Width;
                }
            }
            sheet.Save(args[1], ImageFormat.Png);
            return 0;
        }
    }
}
