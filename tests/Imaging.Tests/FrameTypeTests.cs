using System;
using System.Drawing.Imaging;
using BRARERIX.Imaging;
using Xunit;

public class FrameTypeTests
{
    [Theory]
    [InlineData("e436eb7e-524f-11ce-9f53-0020af0ba770", 32, true, PixelFormat.Format32bppRgb)]
    [InlineData("e436eb7d-524f-11ce-9f53-0020af0ba770", 24, true, PixelFormat.Format24bppRgb)]
    [InlineData("e436eb7b-524f-11ce-9f53-0020af0ba770", 16, true, PixelFormat.Format16bppRgb565)]
    [InlineData("e436eb7c-524f-11ce-9f53-0020af0ba770", 16, true, PixelFormat.Format16bppRgb555)]
    [InlineData("30303859-0000-0010-8000-00aa00389b71", 8, false, PixelFormat.Format8bppIndexed)]
    [InlineData("59565955-0000-0010-8000-00aa00389b71", 16, false, PixelFormat.Undefined)]
    public void SubtypeGivesBitsLayoutAndPixelFormat(string subtype, int bits, bool bottomUp, PixelFormat format)
    {
        FrameType type = new FrameType(new Guid(subtype), 480, 640, 640 * 480 * bits / 8);

        Assert.Equal(new Guid(subtype), type.Subtype);
        Assert.Equal(bits, type.BitsPerPixel);
        Assert.Equal(bottomUp, type.IsBottomUp);
        Assert.Equal(format, type.PixelFormat);
        Assert.Equal(640, type.Width);
        Assert.Equal(480, type.Height);
    }

    [Fact]
    public void FrameTypesAreEqualWhenFormatSizeAndBufferAgree()
    {
        Guid y800 = new Guid("30303859-0000-0010-8000-00aa00389b71");
        FrameType a = new FrameType(y800, 480, 640, 307200);

        Assert.True(a == new FrameType(y800, 480, 640, 307200));
        Assert.True(a != new FrameType(y800, 480, 640, 307201));
        Assert.True(a != new FrameType(y800, 480, 320, 307200));
        Assert.True(a != new FrameType(new Guid("e436eb7d-524f-11ce-9f53-0020af0ba770"), 480, 640, 307200));
        Assert.False(a == null);
        Assert.True((FrameType)null == null);
    }
}
