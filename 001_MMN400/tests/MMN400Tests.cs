/*
 * Unit tests for DateFix and MMLogs. The date tests check that US month/day strings parse and that
 * anything unparseable falls back to OLE Automation day zero. The MMLogs tests write small
 * temporary 32-byte headers with chosen byte pairs at chosen offsets. They check file-family
 * detection, serial-number reading and text extraction against those headers, including while
 * another stream holds the file open for reading. They also check that short codes map to their
 * labels.
 */
using System;
using System.IO;
using MM_N400;
using Xunit;

public class DateFixTests
{
    [Fact]
    public void ReadsUsOrderAndFallsBackToTheBaseDate()
    {
        Assert.Equal(new DateTime(2020, 3, 4), DateFix.CDate_US("03/04/2020"));
        Assert.True(DateFix.IsDate_US("03/04/2020"));

        // 31 cannot be a month, so in month/day order this string is no date, and CDate_US returns
        // FromOADate(0), which is 30 December 1899.
        Assert.Equal(DateTime.FromOADate(0), DateFix.CDate_US("31/12/2020"));
        Assert.False(DateFix.IsDate_US("31/12/2020"));
        // Input that is not a string at all is also rejected.
        Assert.False(DateFix.IsDate_US(42));
    }
}

public class MMLogsTests : IDisposable
{
    /// <summary>
    /// xUnit builds a new instance for each test, so the Guid gives every test its own directory,
    /// which the constructor creates and Dispose deletes with its contents.
    /// </summary>
    private readonly string dir = Path.Combine(Path.GetTempPath(), "mmn400-" + Guid.NewGuid().ToString("N"));
    private readonly MMLogs logs = new MMLogs();

    public MMLogsTests() { Directory.CreateDirectory(dir); }
    public void Dispose() { Directory.Delete(dir, true); }

    // A 32-byte header with the given bytes at the given offsets, the rest zero.
    private string Header(params (int pos, byte[] bytes)[] parts)
    {
        var data = new byte[32];
        // Parts are copied in order, so a later part overwrites an earlier one wherever they
        // overlap.
        foreach (var p in parts) Array.Copy(p.bytes, 0, data, p.pos, p.bytes.Length);
        string f = Path.Combine(dir, Guid.NewGuid().ToString("N") + ".bin");
        File.WriteAllBytes(f, data);
        return f;
    }

    [Fact]
    public void GetFileTypeKnowsEachFamily()
    {
        // The expected type depends on the requested family too. For example, C3 3C at 0 plus 3C
        // C3 at 14 gives Log3 when asked as ftypeLog but Rpt3 when asked as ftypeRpt.
        byte[] aa55 = { 0xAA, 0x55 }, x55aa = { 0x55, 0xAA }, c33c = { 0xC3, 0x3C }, x3cc3 = { 0x3C, 0xC3 };

        Assert.Equal(MMLogs.ftypeMod2, logs.GetFileType(Header((0, x55aa)), MMLogs.ftypeMod));
        Assert.Equal(MMLogs.ftypeMod3, logs.GetFileType(Header((0, aa55), (14, aa55)), MMLogs.ftypeMod));
        Assert.Equal(MMLogs.ftypeMod4, logs.GetFileType(Header((0, aa55), (6, x55aa)), MMLogs.ftypeMod));
        Assert.Equal(MMLogs.ftypeLog2, logs.GetFileType(Header((0, x55aa)), MMLogs.ftypeLog));
        Assert.Equal(MMLogs.ftypeLog3, logs.GetFileType(Header((0, c33c), (14, x3cc3)), MMLogs.ftypeLog));
        Assert.Equal(MMLogs.ftypeLog4, logs.GetFileType(Header((0, c33c), (6, x3cc3)), MMLogs.ftypeLog));
        Assert.Equal(MMLogs.ftypeRpt3, logs.GetFileType(Header((0, c33c), (14, x3cc3)), MMLogs.ftypeRpt));
        Assert.Equal(MMLogs.ftypeRpt4, logs.GetFileType(Header((0, c33c), (6, x3cc3)), MMLogs.ftypeRpt));

        // AA 55 with neither second marker is no module file.
        Assert.Equal(MMLogs.ftypeInvalid, logs.GetFileType(Header((0, aa55)), MMLogs.ftypeMod));
    }

    [Fact]
    public void ReadsTheSerialNumberAndATextField()
    {
        string f = Header((0, new byte[] { 0xAA, 0x55 }), (2, BitConverter.GetBytes(123456)), (6, new byte[] { 0x55, 0xAA }),
                          (16, System.Text.Encoding.ASCII.GetBytes("SECRET")));

        Assert.Equal(123456, logs.ExtractSN(f));
        Assert.Equal("SECRET", logs.ExtractText(f, 16, 6));

        // Another program holding the file open for reading stops none of the readers.
        using (new FileStream(f, FileMode.Open, FileAccess.Read, FileShare.Read))
        {
            Assert.Equal(MMLogs.ftypeMod4, logs.GetFileType(f, MMLogs.ftypeMod));
            Assert.Equal(123456, logs.ExtractSN(f));
            Assert.Equal("SECRET", logs.ExtractText(f, 16, 6));
        }
    }

    [Fact]
    public void CodesBecomeTheirLabels()
    {
        Assert.Equal("English", logs.ExtractNJEXUnit("0"));
        Assert.Equal("Metric", logs.ExtractNJEXUnit("1"));
        Assert.Equal("Prop. to Time", logs.ExtractNJEXMode("0"));
        Assert.Equal("Prop. to Flow", logs.ExtractNJEXMode("1"));
        Assert.Equal("Default (NBS Output)", logs.ExtractNJEXRedundancy("0"));
        Assert.Equal("Primary", logs.ExtractNJEXRedundancy("1"));
        Assert.Equal("Backup", logs.ExtractNJEXRedundancy("2"));
        Assert.Equal("Idle", logs.ExtractPowerLoss("0"));
        Assert.Equal("Resume", logs.ExtractPowerLoss("1"));
        Assert.Equal("SYNEVAN", logs.ExtractBulkTankSignal("0"));
        Assert.Equal("Analog", logs.ExtractBulkTankSignal("1"));
        Assert.Equal("PPM", logs.ExtractPulse("0"));
        // "FF" is read as hexadecimal, giving 255. "A" becomes its ASCII code, 65, written as
        // decimal text.
        Assert.Equal(255, logs.Convert2Int("FF"));
        Assert.Equal("65", logs.ConvertToByteString("A"));
    }
}
