// Stand-in for the camera control's video recording: its one compressor keeps the frames uncompressed, and the writer
// makes an uncompressed AVI file (one video stream of device independent bitmaps, with an index).
using System;
using System.Collections.Generic;
using System.IO;
using System.Text;
using ICImagingControl3;

namespace StandInCamera
{
    public class UncompressedAviCompressor : AviCompressor
    {
        public const string CompressorName = "Uncompressed frames";
        public string Name => CompressorName;
        public bool PropertyPageAvailable => false;
        public void ShowPropertyPage() { }
        public int CompressorDataSize => 0;
        public object CompressorData => new byte[0];
    }

    internal class AviWriter : IDisposable
    {
        private readonly BinaryWriter file;
        private readonly int width, height, bits;
        private readonly List<int> sizes = new List<int>();
        private double firstStart, lastStart;

        public AviWriter(string filename, int width, int height, int bits)
        {
            this.width = width;
            this.height = height;
            this.bits = bits;
            file = new BinaryWriter(File.Create(filename));
            Header(0, 0);
        }

        private void Id(string fourcc) => file.Write(Encoding.ASCII.GetBytes(fourcc));

        private void Chunk(string fourcc, int size)
        {
            Id(fourcc);
            file.Write(size);
        }

        private int Palette => bits == 8 ? 1024 : 0;

        // RIFF "AVI " > LIST hdrl (avih, LIST strl (strh, strf)) > LIST movi; sizes and counts are written again at the end.
        private void Header(int frames, int moviSize)
        {
            int frameSize = sizes.Count > 0 ? sizes[0] : 0, microSecPerFrame = 1000000;
            if (frames > 1 && lastStart > firstStart)
                microSecPerFrame = (int)((lastStart - firstStart) * 1000000 / (frames - 1));
            int strl = 4 + (8 + 56) + (8 + 40 + Palette), hdrl = 4 + (8 + 56) + (8 + strl);
            file.Seek(0, SeekOrigin.Begin);
            Chunk("RIFF", 4 + (8 + hdrl) + (8 + 4 + moviSize) + (8 + 16 * frames));
            Id("AVI ");
            Chunk("LIST", hdrl);
            Id("hdrl");
            Chunk("avih", 56);
            foreach (int v in new[] { microSecPerFrame, (int)(frameSize * 1000000L / microSecPerFrame), 0, 0x10, frames, 0, 1, frameSize, width, height, 0, 0, 0, 0 })
                file.Write(v);
            Chunk("LIST", strl);
            Id("strl");
            Chunk("strh", 56);
            Id("vids");
            Id("DIB ");
            foreach (int v in new[] { 0, 0, 0, microSecPerFrame, 1000000, 0, frames, frameSize, -1, frameSize })
                file.Write(v);
            foreach (short v in new short[] { 0, 0, (short)width, (short)height })
                file.Write(v);
            Chunk("strf", 40 + Palette);
            file.Write(40);
            file.Write(width);
            file.Write(height);
            file.Write((short)1);
            file.Write((short)bits);
            foreach (int v in new[] { 0, frameSize, 0, 0, Palette / 4, 0 })
                file.Write(v);
            for (int i = 0; i < Palette / 4; i++)
                file.Write(i * 0x10101);
            Chunk("LIST", 4 + moviSize);
            Id("movi");
        }

        public void Add(StandInImageBuffer buf)
        {
            byte[] dib = buf.Dib(bits / 8);
            if (sizes.Count == 0)
                firstStart = buf.SampleStartTime;
            lastStart = buf.SampleStartTime;
            Chunk("00db", dib.Length);
            file.Write(dib);
            sizes.Add(dib.Length);
        }

        // Writes the index and the final header (frame sizes are even: lines are padded to 4 bytes).
        public void Dispose()
        {
            Chunk("idx1", 16 * sizes.Count);
            int offset = 4;
            foreach (int size in sizes)
            {
                Id("00db");
                file.Write(0x10);
                file.Write(offset);
                file.Write(size);
                offset += 8 + size;
            }
            Header(sizes.Count, offset - 4);
            file.Close();
        }
    }
}
