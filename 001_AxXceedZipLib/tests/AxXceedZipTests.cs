/*
 * Exercises the AxXceedZip wrapper with no live ActiveX control behind it. The first test calls
 * the event multicaster's methods directly and checks that the wrapper's matching event fires,
 * with the wrapper as sender and the arguments copied into the event object. It also checks that
 * values a handler sets come back through ref parameters. The second test checks that calling a
 * method or setting a property throws InvalidActiveXStateException naming that member.
 */
using System;
using System.Windows.Forms;
using AxXceedZipLib;
using XceedZipLib;
using Xunit;

public class AxXceedZipTests
{
    [Fact]
    public void EventsReachSubscribersThroughTheMulticaster()
    {
        var zip = new AxXceedZip();
        var sink = new AxXceedZipEventMulticaster(zip);

        _IXceedZipEvents_ProcessCompletedEvent completed = null;
        zip.ProcessCompleted += (s, e) => { Assert.Same(zip, s); completed = e; };
        sink.ProcessCompleted(3, 1200, xcdError.Warnings);
        Assert.Equal(3, completed.lFilesProcessed);
        Assert.Equal(1200, completed.lBytesProcessed);
        Assert.Equal(xcdError.Warnings, completed.xResult);

        long size64 = 0;
        bool fired32 = false;
        zip.ListingFile64 += (s, e) => size64 = e.lSize;
        zip.ListingFile += (s, e) => fired32 = true;
        // The size is beyond int range, so it must arrive intact as a long, and only the 64-bit
        // event may fire, not ListingFile.
        sink.ListingFile64("big.bin", 5000000000L, 4000000000L, new DateTime(2024, 1, 2));
        Assert.Equal(5000000000L, size64);
        Assert.False(fired32);

        // A handler's answer travels back through the ref parameters.
        zip.InvalidPassword += (s, e) => { Assert.Equal("a.txt", e.sFilename); e.sNewPassword = "secret"; e.bRetry = true; };
        string password = "";
        bool retry = false;
        sink.InvalidPassword("a.txt", ref password, ref retry);
        Assert.Equal("secret", password);
        Assert.True(retry);

        // With no subscriber the event is dropped.
        bool erase = false;
        sink.DiskNotEmpty(2, ref erase);
        Assert.False(erase);
    }

    [Fact]
    public void MembersWithoutTheComponentThrowNamingTheMember()
    {
        var zip = new AxXceedZip();
        // The control was never created, so the call has no component to reach.
        var method = Assert.Throws<AxHost.InvalidActiveXStateException>(() => zip.Zip());
        Assert.Contains("Zip", method.ToString());
        var property = Assert.Throws<AxHost.InvalidActiveXStateException>(() => zip.ZipFilename = "a.zip");
        Assert.Contains("ZipFilename", property.ToString());
    }
}
