// Stand-in for the camera control's image buffers: a ring of buffers in fixed unmanaged memory, their frame types, and
// the pixel copying between frame files, buffers and saved image files.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Drawing;
using System.Drawing.Imaging;
using System.IO;
using System.Runtime.InteropServices;
using ICImagingControl3;

namespace StandInCamera
{
    public class StandInFrameType : FrameType
    {
        public string SubtypeGUID { get; set; }
        public int Width { get; set; }
        public int Height { get; set; }
        public int Buffersize { get; set; }
        public int BitsPerPixel { get; set; }
    }

    internal static class Pixels
    {
        // Bits per pixel of the memory colour formats the camera delivers (Y8 top-down, RGB24/RGB32 bottom-up).
        public static int Bits(ICImagingControlColorformats f)
        {
            switch (f)
            {
                case ICImagingControlColorformats.ICY8: return 8;
                case ICImagingControlColorformats.ICRGB24: return 24;
                case ICImagingControlColorformats.ICRGB32: return 32;
                default: throw CameraControl.Error("The camera does not deliver the colour format " + f + ".", CameraControl.E_INVALIDARG);
            }
        }

        public static string Subtype(ICImagingControlColorformats f)
        {
            return f == ICImagingControlColorformats.ICY8 ? "{30303859-0000-0010-8000-00AA00389B71}"
                : f == ICImagingControlColorformats.ICRGB24 ? "{E436EB7D-524F-11CE-9F53-0020AF0BA770}" : "{E436EB7E-524F-11CE-9F53-0020AF0BA770}";
        }

        // Writes w x h pixels (0xRRGGBB) as 1 byte grey or 3/4 bytes B,G,R(,X) per pixel.
        public static unsafe void Write(IntPtr dst, int stride, int bytes, bool bottomUp, int w, int h, Func<int, int, int> rgb)
        {
            for (int y = 0; y < h; y++)
            {
                byte* p = (byte*)dst + (bottomUp ? h - 1 - y : y) * stride;
                for (int x = 0; x < w; x++, p += bytes)
                {
                    int c = rgb(x, y), r = (c >> 16) & 255, g = (c >> 8) & 255, b = c & 255;
                    if (bytes == 1)
                    {
                        *p = (byte)((r * 299 + g * 587 + b * 114 + 500) / 1000);
                        continue;
                    }
                    p[0] = (byte)b; p[1] = (byte)g; p[2] = (byte)r;
                    if (bytes == 4) p[3] = 255;
                }
            }
        }

        public static unsafe int Read(IntPtr src, int stride, int bytes, bool bottomUp, int h, int x, int y)
        {
            byte* p = (byte*)src + (bottomUp ? h - 1 - y : y) * stride + x * bytes;
            return bytes == 1 ? p[0] * 0x10101 : (p[2] << 16) | (p[1] << 8) | p[0];
        }
    }

    public class StandInImageBuffer : ImageBuffer
    {
        private readonly IntPtr data;
        private int locks;
        internal ICImagingControlColorformats Format;

        internal StandInImageBuffer(int index, int width, int height, ICImagingControlColorformats format)
        {
            Index = index;
            PixelPerLine = width;
            Lines = height;
            Format = format;
            data = Marshal.AllocHGlobal(width * height * 4);
            Pixels.Write(data, width * 4, 4, false, width, height, (x, y) => 0);
        }

        public int Index { get; }
        public int Lines { get; }
        public int PixelPerLine { get; }
        public long ImageDataPtr => data.ToInt64();
        public double SampleStartTime { get; private set; }
        public double SampleEndTime { get; private set; }
        public bool Locked => locks > 0;
        public bool WasLockedFlag => false;
        public void Lock() => locks++;
        public void Unlock() => locks = Math.Max(0, locks - 1);
        public void ForceUnlock() => locks = 0;
        public FrameType FrameType => new StandInFrameType { SubtypeGUID = Pixels.Subtype(Format), Width = PixelPerLine, Height = Lines,
            BitsPerPixel = Pixels.Bits(Format), Buffersize = PixelPerLine * Lines * Pixels.Bits(Format) / 8 };
        public object GetImageData() => throw new NotImplementedException();
        public void ReleaseImageData(ref object buffer) => throw new NotImplementedException();
        public int GetDib() => throw new NotImplementedException();

        private int Bytes => Pixels.Bits(Format) / 8;
        private bool BottomUp => Format != ICImagingControlColorformats.ICY8;

        // This buffer's pixels as 0xRRGGBB.
        private int Pixel(int x, int y) => Pixels.Read(data, PixelPerLine * Bytes, Bytes, BottomUp, Lines, x, y);
        private void SetPixels(Func<int, int, int> rgb) => Pixels.Write(data, PixelPerLine * Bytes, Bytes, BottomUp, PixelPerLine, Lines, rgb);

        // Copies the frame file into this buffer in the given colour format; pixels outside the file's frame are black.
        internal void Fill(string file, ICImagingControlColorformats format, double start, double end)
        {
            using (Bitmap bmp = new Bitmap(file))
            {
                BitmapData src = bmp.LockBits(new Rectangle(0, 0, bmp.Width, bmp.Height), ImageLockMode.ReadOnly, PixelFormat.Format32bppArgb);
                try
                {
                    Format = format;
                    SetPixels((x, y) =>
                        x < src.Width && y < src.Height ? Pixels.Read(src.Scan0, src.Stride, 4, false, src.Height, x, y) : 0);
                }
                finally
                {
                    bmp.UnlockBits(src);
                }
            }
            SampleStartTime = start;
            SampleEndTime = end;
        }

        // Puts the overlay's pixels that differ from its drop-out colour onto the frame.
        internal void Draw(StandInOverlayBitmap overlay)
        {
            Bitmap bmp = overlay.Bitmap;
            int dropOut = ColorTranslator.FromWin32(overlay.DropOutColor).ToArgb() & 0xFFFFFF;
            BitmapData src = bmp.LockBits(new Rectangle(0, 0, bmp.Width, bmp.Height), ImageLockMode.ReadOnly, PixelFormat.Format32bppArgb);
            SetPixels((x, y) =>
            {
                int c = Pixels.Read(src.Scan0, src.Stride, 4, overlay.FlipVertical, src.Height, x, y);
                return c != dropOut ? c : Pixel(x, y);
            });
            bmp.UnlockBits(src);
        }

        // The frame as a bottom-up device independent bitmap of 1, 3 or 4 bytes per pixel, lines padded to 4 bytes.
        internal byte[] Dib(int bytes)
        {
            int stride = (PixelPerLine * bytes + 3) & ~3;
            byte[] dib = new byte[stride * Lines];
            GCHandle pin = GCHandle.Alloc(dib, GCHandleType.Pinned);
            Pixels.Write(pin.AddrOfPinnedObject(), stride, bytes, true, PixelPerLine, Lines, Pixel);
            pin.Free();
            return dib;
        }

        internal Bitmap ToBitmap(ICImagingControlColorformats format)
        {
            int bits = Pixels.Bits(format);
            Bitmap bmp = new Bitmap(PixelPerLine, Lines, bits == 8 ? PixelFormat.Format8bppIndexed : bits == 24 ? PixelFormat.Format24bppRgb : PixelFormat.Format32bppRgb);
            if (bits == 8)
            {
                ColorPalette pal = bmp.Palette;
                for (int i = 0; i < 256; i++)
                    pal.Entries[i] = Color.FromArgb(i, i, i);
                bmp.Palette = pal;
            }
            BitmapData dst = bmp.LockBits(new Rectangle(0, 0, PixelPerLine, Lines), ImageLockMode.WriteOnly, bmp.PixelFormat);
            Pixels.Write(dst.Scan0, dst.Stride, bits / 8, false, PixelPerLine, Lines, Pixel);
            bmp.UnlockBits(dst);
            return bmp;
        }

        private void Save(string filename, ICImagingControlColorformats format, ImageFormat kind, int quality)
        {
            try
            {
                using (Bitmap bmp = ToBitmap(format))
                {
                    if (kind != ImageFormat.Jpeg)
                    {
                        bmp.Save(filename, kind);
                        return;
                    }
                    EncoderParameters ps = new EncoderParameters(1);
                    ps.Param[0] = new EncoderParameter(System.Drawing.Imaging.Encoder.Quality, (long)quality);
                    bmp.Save(filename, Array.Find(ImageCodecInfo.GetImageEncoders(), e => e.FormatID == ImageFormat.Jpeg.Guid), ps);
                }
            }
            catch (Exception ex) when (!(ex is COMException))
            {
                throw CameraControl.Error("The image cannot be saved to " + filename + ": " + ex.Message);
            }
        }

        // The file kind follows the extension (.jpg/.jpeg, .png, .tif/.tiff, otherwise bitmap).
        public void SaveImage(string filename)
        {
            switch (Path.GetExtension(filename).ToLowerInvariant())
            {
                case ".jpg": case ".jpeg": SaveAsJpeg(filename, 75); break;
                case ".png": Save(filename, Format, ImageFormat.Png, 0); break;
                case ".tif": case ".tiff": Save(filename, Format, ImageFormat.Tiff, 0); break;
                default: Save(filename, Format, ImageFormat.Bmp, 0); break;
            }
        }

        public void SaveAsBitmap(string filename, ICImagingControlColorformats colorformat) => Save(filename, colorformat, ImageFormat.Bmp, 0);

        public void SaveAsJpeg(string filename, int quality)
        {
            if (quality < 0 || quality > 100)
                throw CameraControl.Error("The JPEG quality must lie between 0 and 100.", CameraControl.E_INVALIDARG);
            Save(filename, ICImagingControlColorformats.ICRGB24, ImageFormat.Jpeg, quality);
        }

        internal void Free() => Marshal.FreeHGlobal(data);
    }

    public class StandInImageBuffers : ImageBuffers
    {
        internal readonly List<StandInImageBuffer> Items = new List<StandInImageBuffer>();
        internal int Current;

        internal StandInImageBuffers(int count, int width, int height, ICImagingControlColorformats format)
        {
            for (int i = 1; i <= count; i++)
                Items.Add(new StandInImageBuffer(i, width, height, format));
        }

        public int Count => Items.Count;
        public ImageBuffer this[int index] => Items[index - 1];
        public IEnumerator GetEnumerator() => Items.GetEnumerator();
        public int CurrentIndex => Current > 0 ? Current : throw CameraControl.Error("No image buffer has been filled yet.");

        // The first buffer after the current one that is not locked.
        internal StandInImageBuffer Next()
        {
            for (int k = 0; k < Count; k++)
            {
                StandInImageBuffer buf = Items[(Current + k) % Count];
                if (!buf.Locked)
                    return buf;
            }
            throw CameraControl.Error("All image buffers are locked.");
        }
    }
}
