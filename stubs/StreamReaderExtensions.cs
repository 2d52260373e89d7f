// Stand-in for the Extensions stream helpers that come with the texture libraries, which no
// registry serves.
using System.IO;

namespace Extensions
{
    public static class StreamReaderExtensions
    {
        public static byte[] ReadBytes(this Stream stream, long offset, int length)
        {
            stream.Position = offset;
            return new BinaryReader(stream).ReadBytes(length);
        }

        public static byte[] ToByteArray(this Stream stream)
        {
            MemoryStream s = new MemoryStream();
            stream.Position = 0;
            stream.CopyTo(s);
            return s.ToArray();
        }
    }
}
