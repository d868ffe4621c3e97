/*
 * Checks byte-order swapping, RGB565 thumbnail packing in both directions, and ProcessCaller's
 * run, output, second-start and cancel behaviour. The process cases call /bin/sh and /bin/sleep
 * and wait up to ten seconds on an event set by a handler.
 */
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Threading;
using selmevio.altaVex;
using Xunit;

public class AltaVexTests
{
    [Fact]
    public void MaybeSwapReversesOnlyForTheOtherByteOrder()
    {
        bool be = !BitConverter.IsLittleEndian;
        // The flag names the data's byte order, with true meaning big-endian. Values are reversed
        // only when it differs from the machine's order.
        Assert.Equal(0x04030201, Utility.MaybeSwap(0x01020304, !be));
        Assert.Equal(0x01020304, Utility.MaybeSwap(0x01020304, be));
        Assert.Equal((short)0x0201, Utility.MaybeSwap((short)0x0102, !be));
        Assert.Equal(0x0807060504030201L, Utility.MaybeSwap(0x0102030405060708L, !be));
        Assert.Equal(new byte[] { 3, 2, 1 }, Utility.MaybeSwap(new byte[] { 1, 2, 3 }, !be));
    }

    [Fact]
    public void Img2iThmbPacksRgb565InEitherByteOrder()
    {
        Bitmap bmp = new Bitmap(2, 1);
        bmp.SetPixel(0, 0, Color.FromArgb(255, 0, 0));
        bmp.SetPixel(1, 0, Color.FromArgb(0, 0, 255));
        // Red packs to 0xF800 and blue to 0x001F. These are written low byte first by default and
        // high byte first when the second argument is true.
        Assert.Equal(new byte[] { 0x00, 0xF8, 0x1F, 0x00 }, iThmbHelper.Img2iThmb(bmp));
        Assert.Equal(new byte[] { 0xF8, 0x00, 0x00, 0x1F }, iThmbHelper.Img2iThmb(bmp, true));
    }

    [Fact]
    public void iThmb2ImgUnpacksRgb565()
    {
        // 0xF800 unpacks to pure red and 0x07E0 to pure green.
        Bitmap img = (Bitmap)iThmbHelper.iThmb2Img(new byte[] { 0x00, 0xF8, 0xE0, 0x07 }, 2, 1);
        Assert.Equal(Color.FromArgb(255, 0, 0).ToArgb(), img.GetPixel(0, 0).ToArgb());
        Assert.Equal(Color.FromArgb(0, 255, 0).ToArgb(), img.GetPixel(1, 0).ToArgb());
        img = (Bitmap)iThmbHelper.iThmb2Img(new byte[] { 0x00, 0x1F }, 1, 1, true);
        Assert.Equal(Color.FromArgb(0, 0, 255).ToArgb(), img.GetPixel(0, 0).ToArgb());
    }

    [Fact]
    public void ProcessCallerRunsCommandAndReportsItsOutput()
    {
        ProcessCaller pc = new ProcessCaller(null);
        pc.FileName = "/bin/sh";
        // One line goes to stdout and one to stderr, and each handler receives its line without
        // the newline.
        pc.Arguments = "-c \"echo out; echo err 1>&2\"";
        List<string> outs = new List<string>(), errs = new List<string>();
        ManualResetEvent done = new ManualResetEvent(false);
        pc.StdOutReceived += (s, t) => { lock (outs) outs.Add(t); };
        pc.StdErrReceived += (s, t) => { lock (errs) errs.Add(t); };
        pc.Completed += (s, e) => done.Set();
        pc.Start();
        Assert.True(done.WaitOne(10000));
        Assert.Equal(new[] { "out" }, outs);
        Assert.Equal(new[] { "err" }, errs);
    }

    [Fact]
    public void ProcessCallerRefusesSecondStartAndCancels()
    {
        ProcessCaller pc = new ProcessCaller(null);
        pc.FileName = "/bin/sleep";
        pc.Arguments = "30";
        pc.SleepTime = 50;
        ManualResetEvent canceled = new ManualResetEvent(false);
        pc.Canceled += (s, e) => canceled.Set();
        pc.Start();
        // The first process is still sleeping, so a second Start is refused.
        Assert.Throws<AlreadyRunningException>(() => pc.Start());
        pc.Cancel();
        Assert.True(canceled.WaitOne(10000));
    }
}
