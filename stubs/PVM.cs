// Stand-in for the puyo_tools PVM archive reader, which no registry serves: it lists the
// textures of a PVM archive, with only the members that PluginSystem calls.
using System;
using System.Collections.Generic;
using System.IO;
using System.Text;

namespace puyo_tools
{
    public class ArchiveFileList
    {
        public class Entry
        {
            public long Offset;
            public int Length;
        }

        public List<Entry> Entries = new List<Entry>();
    }

    public class PVM
    {
        public MemoryStream TranslateData(ref Stream data)
        {
            MemoryStream s = data as MemoryStream;
            if (s == null)
            {
                s = new MemoryStream();
                data.Position = 0;
                data.CopyTo(s);
            }
            return s;
        }

        public ArchiveFileList GetFileList(ref Stream data)
        {
            MemoryStream s = TranslateData(ref data);
            data = s;
            BinaryReader reader = new BinaryReader(s);
            s.Position = 0;
            if (Encoding.ASCII.GetString(reader.ReadBytes(4)) != "PVMH")
                throw new InvalidDataException("Not a PVM archive");
            long offset = 8 + reader.ReadUInt32();
            reader.ReadUInt16(); // flags: which fields the texture table holds
            int count = reader.ReadUInt16();

            ArchiveFileList list = new ArchiveFileList();
            for (int i = 0; i < count; i++)
            {
                ArchiveFileList.Entry entry = new ArchiveFileList.Entry { Offset = offset };
                s.Position = offset;
                string chunk = Encoding.ASCII.GetString(reader.ReadBytes(4));
                if (chunk == "GBIX")
                {
                    uint length = reader.ReadUInt32();
                    s.Position += length;
                    chunk = Encoding.ASCII.GetString(reader.ReadBytes(4));
                }
                if (chunk != "PVRT")
                    throw new InvalidDataException("No PVRT chunk at " + (s.Position - 4));
                offset = s.Position + 4 + reader.ReadUInt32();
                entry.Length = (int)(offset - entry.Offset);
                list.Entries.Add(entry);
            }
            return list;
        }
    }
}
