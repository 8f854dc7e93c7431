// Stand-in for the camera control's overlay bitmaps: one bitmap per path position, the size of the image, drawn with
// System.Drawing. Colours arrive as 0x00BBGGRR. The OLE font and the Windows device context need Windows.
using System;
using System.Drawing;
using System.Drawing.Text;
using ICImagingControl3;

namespace StandInCamera
{
    public class StandInOverlayBitmap : OverlayBitmap
    {
        internal Bitmap Bitmap = new Bitmap(1, 1);

        internal StandInOverlayBitmap(PathPositions position)
        {
            PathPosition = position;
        }

        public PathPositions PathPosition { get; }
        public bool Enable { get; set; }
        public OverlayColorModes ColorMode { get; set; }
        public int DropOutColor { get; set; }
        public int FontBackColor { get; set; } = 0xFFFFFF;
        public bool FontTransparent { get; set; }
        public bool FlipVertical { get; set; }
        public stdole.IFont Font { get; set; }

        public int GetDC() => throw CameraControl.Error("The overlay has no Windows device context here.");
        public void ReleaseDC(int DC) { }

        // A new size of the image starts an empty overlay.
        internal void Fit(int width, int height)
        {
            if (Bitmap.Width == Math.Max(1, width) && Bitmap.Height == Math.Max(1, height))
                return;
            Bitmap.Dispose();
            Bitmap = new Bitmap(Math.Max(1, width), Math.Max(1, height));
            Fill(DropOutColor);
        }

        private void Draw(Action<Graphics> draw)
        {
            using (Graphics g = Graphics.FromImage(Bitmap))
            {
                g.TextRenderingHint = TextRenderingHint.SingleBitPerPixelGridFit;
                draw(g);
            }
        }

        private static Pen Pen(int color) => new Pen(ColorTranslator.FromWin32(color));
        private static Brush Brush(int color) => new SolidBrush(ColorTranslator.FromWin32(color));

        public void DrawLine(int Color, int XStart, int YStart, int XEnd, int YEnd) => Draw(g => g.DrawLine(Pen(Color), XStart, YStart, XEnd, YEnd));
        public void DrawSolidRect(int Color, int x0, int y0, int x1, int y1) => Draw(g => g.FillRectangle(Brush(Color), x0, y0, x1 - x0, y1 - y0));
        public void DrawFrameRect(int Color, int x0, int y0, int x1, int y1) => Draw(g => g.DrawRectangle(Pen(Color), x0, y0, x1 - x0, y1 - y0));
        public void DrawSolidEllipse(int Color, int x0, int y0, int x1, int y1) => Draw(g => g.FillEllipse(Brush(Color), x0, y0, x1 - x0, y1 - y0));
        public void DrawFrameEllipse(int Color, int x0, int y0, int x1, int y1) => Draw(g => g.DrawEllipse(Pen(Color), x0, y0, x1 - x0, y1 - y0));
        public void Fill(int Color) => Draw(g => g.Clear(ColorTranslator.FromWin32(Color)));

        public void DrawText(int TextForeColor, int x, int y, string Text) => Draw(g =>
        {
            if (!FontTransparent)
                g.FillRectangle(Brush(FontBackColor), new RectangleF(new PointF(x, y), g.MeasureString(Text, SystemFonts.DefaultFont)));
            g.DrawString(Text, SystemFonts.DefaultFont, Brush(TextForeColor), x, y);
        });
    }
}
