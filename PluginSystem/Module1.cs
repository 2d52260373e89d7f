/*
 * Loads a file, runs its bytes through the PVM translation step and reads the PVM entry list from
 * the result. Each entry is decoded with VrFile, re-encoded as PNG by ImgFile and loaded as a
 * Bitmap, in entry order. A helper draws an image at its own pixel size.
 */
using System.IO;
using System.Drawing;
using System.Collections.ObjectModel;
using System.Drawing.Imaging;

namespace PluginSystem
{
    public sealed class Module1
    {
        public static Collection<Bitmap> GetTextures(string filename)
        {
            Collection<Bitmap> images = new Collection<Bitmap>();
            MemoryStream s;
			puyo_tools.ArchiveFileList list;
			puyo_tools.PVM pvm = new puyo_tools.PVM();
			s = new MemoryStream(My.MyProject.Computer.FileSystem.ReadAllBytes(filename));
            Stream readStream = s;
			// TranslateData's result replaces s and is passed back as readStream, so GetFileList
			// reads the translated bytes rather than the raw file.
			s = pvm.TranslateData(ref readStream);
            readStream = s;
			list = pvm.GetFileList(ref readStream);
            // This cast throws InvalidCastException if GetFileList leaves readStream as anything
            // other than a MemoryStream.
            s = (MemoryStream)readStream;
			foreach (var entry in list.Entries)
			{
				// Entry offsets and lengths index into the translated stream s.
				var entrydata = Extensions.StreamReaderExtensions.ReadBytes(s, entry.Offset, entry.Length);

				var vrfile = new VrSharp.VrFile(entrydata);

				var imgfile = new ImgSharp.ImgFile(vrfile.GetDecompressedData(), vrfile.GetWidth(), vrfile.GetHeight(), ImageFormat.Png);

				images.Add(new Bitmap(new MemoryStream(imgfile.GetCompressedData())));
			}
            return images;
        }
        public static object p(Bitmap img)
        {
            MemoryStream s = new MemoryStream();

            img.Save(s, ImageFormat.Png);

            ImgSharp.ImgFile file = new ImgSharp.ImgFile(Extensions.StreamReaderExtensions.ToByteArray(s));

            var vr = new VrSharp.VrFile();

            return null;
        }
        /// <summary>
        /// Draws an image in its original size, without scaling it to the window size.
        /// </summary>
        /// <param name="g">the graphics instance to draw on</param>
        /// <param name="image">the image being painted</param>
        public static void DrawImageOriginalSize(Graphics g, Image image, int x, int y)
        {
            // Passing the image's own width and height stops DrawImage from scaling it by
            // resolution.
            g.DrawImage(image, x, y, image.Width, image.Height);

        }
    }
}
