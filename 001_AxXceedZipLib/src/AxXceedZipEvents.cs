/*
 * Declares a delegate and a mutable argument class for each event the component can raise, plus
 * the sink class that turns each incoming interface call into one of those argument objects. A
 * call lands on a multicaster method, which copies its parameters into a new argument object and
 * passes it, with the parent control as sender, to the matching RaiseOn method on that control.
 * For by-reference parameters the method then reads the fields back out, so anything RaiseOn
 * leaves in them reaches the component. Thirteen of the thirty-seven events come in two forms: one
 * carries sizes and byte counts as int, and the other, with a 64 suffix, carries them as long.
 */
using System;
using XceedZipLib;

namespace AxXceedZipLib
{
    /// <summary>
    /// Each delegate here pairs an object sender with one argument class. The multicaster passes
    /// the parent control, not itself, as the sender argument of RaiseOn.
    /// </summary>
    public delegate void _IXceedZipEvents_MovingTempFileStatusEventHandler(object sender, _IXceedZipEvents_MovingTempFileStatusEvent e);

    /// <summary>
    /// Carries only a progress figure. The matching multicaster method has no ref parameter, so a
    /// value written into nPercent is never returned to the component.
    /// </summary>
    public class _IXceedZipEvents_MovingTempFileStatusEvent
    {
        /// <summary>
        /// Stored exactly as received. Nothing in this layer clamps or checks it, so its range is
        /// whatever the component sends.
        /// </summary>
        public short nPercent;

        public _IXceedZipEvents_MovingTempFileStatusEvent(short nPercent)
        {
            this.nPercent = nPercent;
        }
    }

    public delegate void _IXceedZipEvents_WritingZipContentsStatusEventHandler(object sender, _IXceedZipEvents_WritingZipContentsStatusEvent e);

    /// <summary>
    /// Read-only progress event with the same shape as the temp-file one. No field of it is copied
    /// back after the raise.
    /// </summary>
    public class _IXceedZipEvents_WritingZipContentsStatusEvent
    {
        public short nPercent;

        public _IXceedZipEvents_WritingZipContentsStatusEvent(short nPercent)
        {
            this.nPercent = nPercent;
        }
    }

    public delegate void _IXceedZipEvents_ConvertPreprocessingFile64EventHandler(object sender, _IXceedZipEvents_ConvertPreprocessingFile64Event e);

    /// <summary>
    /// Long-sized form of ConvertPreprocessingFileEvent. lSize can exceed Int32.MaxValue
    /// (2,147,483,647) here, so a 3,000,000,000-byte entry keeps its exact size.
    /// </summary>
    public class _IXceedZipEvents_ConvertPreprocessingFile64Event
    {
        public string sFilename;
        public long lSize;
        /// <summary>
        /// The only field of this event that the multicaster reads back after
        /// RaiseOnConvertPreprocessingFile64 returns. Its incoming value is the component's own
        /// default for the entry.
        /// </summary>
        public bool bExcluded;

        public _IXceedZipEvents_ConvertPreprocessingFile64Event(string sFilename, long lSize, bool bExcluded)
        {
            this.sFilename = sFilename;
            this.lSize = lSize;
            this.bExcluded = bExcluded;
        }
    }

    public delegate void _IXceedZipEvents_DeletingFile64EventHandler(object sender, _IXceedZipEvents_DeletingFile64Event e);

    /// <summary>
    /// Long-sized deleting event. The name and size are input only, while bSkipFile is written back
    /// to the component's ref parameter after the raise.
    /// </summary>
    public class _IXceedZipEvents_DeletingFile64Event
    {
        public string sFilename;
        public long lSize;
        public bool bSkipFile;

        public _IXceedZipEvents_DeletingFile64Event(string sFilename, long lSize, bool bSkipFile)
        {
            this.sFilename = sFilename;
            this.lSize = lSize;
            this.bSkipFile = bSkipFile;
        }
    }

    public delegate void _IXceedZipEvents_ReplacingFile64EventHandler(object sender, _IXceedZipEvents_ReplacingFile64Event e);

    /// <summary>
    /// Both sizes are long in this form. Of the four fields, only bReplaceFile is copied back, so
    /// changing lOldSize or lNewSize affects nothing outside the object.
    /// </summary>
    public class _IXceedZipEvents_ReplacingFile64Event
    {
        public string sFilename;
        public long lOldSize;
        public long lNewSize;
        public bool bReplaceFile;

        public _IXceedZipEvents_ReplacingFile64Event(string sFilename, long lOldSize, long lNewSize, bool bReplaceFile)
        {
            this.sFilename = sFilename;
            this.lOldSize = lOldSize;
            this.lNewSize = lNewSize;
            this.bReplaceFile = bReplaceFile;
        }
    }

    public delegate void _IXceedZipEvents_ProcessCompleted64EventHandler(object sender, _IXceedZipEvents_ProcessCompleted64Event e);

    /// <summary>
    /// Only the byte count is widened to long in this 64 form; lFilesProcessed stays int, as in
    /// ProcessCompletedEvent. The event is read-only, and xResult is passed through untouched.
    /// </summary>
    public class _IXceedZipEvents_ProcessCompleted64Event
    {
        public int lFilesProcessed;
        public long lBytesProcessed;
        public xcdError xResult;

        public _IXceedZipEvents_ProcessCompleted64Event(int lFilesProcessed, long lBytesProcessed, xcdError xResult)
        {
            this.lFilesProcessed = lFilesProcessed;
            this.lBytesProcessed = lBytesProcessed;
            this.xResult = xResult;
        }
    }

    public delegate void _IXceedZipEvents_GlobalStatus64EventHandler(object sender, _IXceedZipEvents_GlobalStatus64Event e);

    /// <summary>
    /// Same split as ProcessCompleted64Event: the file count is int and the byte count is long. No
    /// field is returned to the component.
    /// </summary>
    public class _IXceedZipEvents_GlobalStatus64Event
    {
        public int lFilesProcessed;
        public long lBytesProcessed;
        public short nPercent;

        public _IXceedZipEvents_GlobalStatus64Event(int lFilesProcessed, long lBytesProcessed, short nPercent)
        {
            this.lFilesProcessed = lFilesProcessed;
            this.lBytesProcessed = lBytesProcessed;
            this.nPercent = nPercent;
        }
    }

    public delegate void _IXceedZipEvents_FileStatus64EventHandler(object sender, _IXceedZipEvents_FileStatus64Event e);

    /// <summary>
    /// Per-file progress with a long byte count. sFilename, lBytesProcessed and nPercent are all
    /// input only.
    /// </summary>
    public class _IXceedZipEvents_FileStatus64Event
    {
        public string sFilename;
        public long lBytesProcessed;
        public short nPercent;

        public _IXceedZipEvents_FileStatus64Event(string sFilename, long lBytesProcessed, short nPercent)
        {
            this.sFilename = sFilename;
            this.lBytesProcessed = lBytesProcessed;
            this.nPercent = nPercent;
        }
    }

    /// <summary>
    /// Read-only notice carrying a name and a long size. Its multicaster method has no ref
    /// parameter.
    /// </summary>
    public delegate void _IXceedZipEvents_TestingFile64EventHandler(object sender, _IXceedZipEvents_TestingFile64Event e);

    public class _IXceedZipEvents_TestingFile64Event
    {
        public string sFilename;
        public long lSize;

        public _IXceedZipEvents_TestingFile64Event(string sFilename, long lSize)
        {
            this.sFilename = sFilename;
            this.lSize = lSize;
        }
    }

    /// <summary>
    /// Read-only. Same shape as TestingFile64Event, with nothing returned.
    /// </summary>
    public delegate void _IXceedZipEvents_RemovingFile64EventHandler(object sender, _IXceedZipEvents_RemovingFile64Event e);

    public class _IXceedZipEvents_RemovingFile64Event
    {
        public string sFilename;
        public long lSize;

        public _IXceedZipEvents_RemovingFile64Event(string sFilename, long lSize)
        {
            this.sFilename = sFilename;
            this.lSize = lSize;
        }
    }

    /// <summary>
    /// Read-only. xReason is the component's enum value, stored unchanged, and it is not sent back.
    /// </summary>
    public delegate void _IXceedZipEvents_SkippingFile64EventHandler(object sender, _IXceedZipEvents_SkippingFile64Event e);

    public class _IXceedZipEvents_SkippingFile64Event
    {
        public string sFilename;
        public long lSize;
        public xcdSkippingReason xReason;

        public _IXceedZipEvents_SkippingFile64Event(string sFilename, long lSize, xcdSkippingReason xReason)
        {
            this.sFilename = sFilename;
            this.lSize = lSize;
            this.xReason = xReason;
        }
    }

    public delegate void _IXceedZipEvents_UnzipPreprocessingFile64EventHandler(object sender, _IXceedZipEvents_UnzipPreprocessingFile64Event e);

    /// <summary>
    /// One of the events that returns two values: both sDestFilename and bExcluded are copied into
    /// the component's ref parameters after the raise. sFilename and lSize are input only.
    /// </summary>
    public class _IXceedZipEvents_UnzipPreprocessingFile64Event
    {
        public string sFilename;
        public long lSize;
        /// <summary>
        /// Starts as the destination the component proposes. Whatever string it holds after
        /// RaiseOnUnzipPreprocessingFile64 becomes the component's value, including null if it is
        /// set to null.
        /// </summary>
        public string sDestFilename;
        public bool bExcluded;

        public _IXceedZipEvents_UnzipPreprocessingFile64Event(string sFilename, long lSize, string sDestFilename, bool bExcluded)
        {
            this.sFilename = sFilename;
            this.lSize = lSize;
            this.sDestFilename = sDestFilename;
            this.bExcluded = bExcluded;
        }
    }

    public delegate void _IXceedZipEvents_ZipPreprocessingFile64EventHandler(object sender, _IXceedZipEvents_ZipPreprocessingFile64Event e);

    /// <summary>
    /// Zip-side counterpart of the unzip preprocessing event. sFilenameInZip and bExcluded are
    /// returned, while the source name and size are not.
    /// </summary>
    public class _IXceedZipEvents_ZipPreprocessingFile64Event
    {
        public string sFilename;
        public long lSize;
        public string sFilenameInZip;
        public bool bExcluded;

        public _IXceedZipEvents_ZipPreprocessingFile64Event(string sFilename, long lSize, string sFilenameInZip, bool bExcluded)
        {
            this.sFilename = sFilename;
            this.lSize = lSize;
            this.sFilenameInZip = sFilenameInZip;
            this.bExcluded = bExcluded;
        }
    }

    public delegate void _IXceedZipEvents_PreviewingFile64EventHandler(object sender, _IXceedZipEvents_PreviewingFile64Event e);

    /// <summary>
    /// Read-only, with both the uncompressed and the compressed size as long.
    /// </summary>
    public class _IXceedZipEvents_PreviewingFile64Event
    {
        public string sFilename;
        public long lSize;
        public long lCompressedSize;

        public _IXceedZipEvents_PreviewingFile64Event(string sFilename, long lSize, long lCompressedSize)
        {
            this.sFilename = sFilename;
            this.lSize = lSize;
            this.lCompressedSize = lCompressedSize;
        }
    }

    public delegate void _IXceedZipEvents_ListingFile64EventHandler(object sender, _IXceedZipEvents_ListingFile64Event e);

    /// <summary>
    /// Read-only listing entry. dtLastModified is stored as the DateTime the component delivered,
    /// with no conversion here.
    /// </summary>
    public class _IXceedZipEvents_ListingFile64Event
    {
        public string sFilename;
        public long lSize;
        public long lCompressedSize;
        public DateTime dtLastModified;

        public _IXceedZipEvents_ListingFile64Event(string sFilename, long lSize, long lCompressedSize, DateTime dtLastModified)
        {
            this.sFilename = sFilename;
            this.lSize = lSize;
            this.lCompressedSize = lCompressedSize;
            this.dtLastModified = dtLastModified;
        }
    }

    public delegate void _IXceedZipEvents_ConvertPreprocessingFileEventHandler(object sender, _IXceedZipEvents_ConvertPreprocessingFileEvent e);

    /// <summary>
    /// Int-sized form: lSize holds at most 2,147,483,647. The 64 form carries the same data with a
    /// long size, and only bExcluded is copied back.
    /// </summary>
    public class _IXceedZipEvents_ConvertPreprocessingFileEvent
    {
        public string sFilename;
        public int lSize;
        public bool bExcluded;

        public _IXceedZipEvents_ConvertPreprocessingFileEvent(string sFilename, int lSize, bool bExcluded)
        {
            this.sFilename = sFilename;
            this.lSize = lSize;
            this.bExcluded = bExcluded;
        }
    }

    public delegate void _IXceedZipEvents_DeletingFileEventHandler(object sender, _IXceedZipEvents_DeletingFileEvent e);

    /// <summary>
    /// Int-sized deleting event. bSkipFile is the single returned field, just as in the 64 form.
    /// </summary>
    public class _IXceedZipEvents_DeletingFileEvent
    {
        public string sFilename;
        public int lSize;
        public bool bSkipFile;

        public _IXceedZipEvents_DeletingFileEvent(string sFilename, int lSize, bool bSkipFile)
        {
            this.sFilename = sFilename;
            this.lSize = lSize;
            this.bSkipFile = bSkipFile;
        }
    }

    public delegate void _IXceedZipEvents_ZipContentsStatusEventHandler(object sender, _IXceedZipEvents_ZipContentsStatusEvent e);

    /// <summary>
    /// Read-only progress figure, with no 64 counterpart.
    /// </summary>
    public class _IXceedZipEvents_ZipContentsStatusEvent
    {
        public short nPercent;

        public _IXceedZipEvents_ZipContentsStatusEvent(short nPercent)
        {
            this.nPercent = nPercent;
        }
    }

    public delegate void _IXceedZipEvents_ReplacingFileEventHandler(object sender, _IXceedZipEvents_ReplacingFileEvent e);

    /// <summary>
    /// Int-sized replacing event. Both sizes are int, and bReplaceFile is the only field copied
    /// back.
    /// </summary>
    public class _IXceedZipEvents_ReplacingFileEvent
    {
        public string sFilename;
        public int lOldSize;
        public int lNewSize;
        public bool bReplaceFile;

        public _IXceedZipEvents_ReplacingFileEvent(string sFilename, int lOldSize, int lNewSize, bool bReplaceFile)
        {
            this.sFilename = sFilename;
            this.lOldSize = lOldSize;
            this.lNewSize = lNewSize;
            this.bReplaceFile = bReplaceFile;
        }
    }

    public delegate void _IXceedZipEvents_InvalidPasswordEventHandler(object sender, _IXceedZipEvents_InvalidPasswordEvent e);

    /// <summary>
    /// Two of its three fields are returned: sNewPassword and bRetry. sFilename is input only, so
    /// changing it has no effect.
    /// </summary>
    public class _IXceedZipEvents_InvalidPasswordEvent
    {
        public string sFilename;
        public string sNewPassword;
        public bool bRetry;

        public _IXceedZipEvents_InvalidPasswordEvent(string sFilename, string sNewPassword, bool bRetry)
        {
            this.sFilename = sFilename;
            this.sNewPassword = sNewPassword;
            this.bRetry = bRetry;
        }
    }

    public delegate void _IXceedZipEvents_WarningEventHandler(object sender, _IXceedZipEvents_WarningEvent e);

    /// <summary>
    /// Read-only. The name and the xWarning enum value reach RaiseOnWarning unchanged and are not
    /// sent back.
    /// </summary>
    public class _IXceedZipEvents_WarningEvent
    {
        public string sFilename;
        public xcdWarning xWarning;

        public _IXceedZipEvents_WarningEvent(string sFilename, xcdWarning xWarning)
        {
            this.sFilename = sFilename;
            this.xWarning = xWarning;
        }
    }

    public delegate void _IXceedZipEvents_UnzippingMemoryFileEventHandler(object sender, _IXceedZipEvents_UnzippingMemoryFileEvent e);

    /// <summary>
    /// vaData is typed object and is not a ref parameter in UnzippingMemoryFile, so replacing the
    /// field does not change what the component holds. bEndOfData is input only too.
    /// </summary>
    public class _IXceedZipEvents_UnzippingMemoryFileEvent
    {
        public string sFilename;
        public object vaData;
        public bool bEndOfData;

        public _IXceedZipEvents_UnzippingMemoryFileEvent(string sFilename, object vaData, bool bEndOfData)
        {
            this.sFilename = sFilename;
            this.vaData = vaData;
            this.bEndOfData = bEndOfData;
        }
    }

    public delegate void _IXceedZipEvents_ZippingMemoryFileEventHandler(object sender, _IXceedZipEvents_ZippingMemoryFileEvent e);

    /// <summary>
    /// Same fields as the unzipping memory event, but both vaData and bEndOfData are ref in
    /// ZippingMemoryFile. Whatever object and flag the fields hold after the raise go back to the
    /// component.
    /// </summary>
    public class _IXceedZipEvents_ZippingMemoryFileEvent
    {
        public string sFilename;
        public object vaData;
        public bool bEndOfData;

        public _IXceedZipEvents_ZippingMemoryFileEvent(string sFilename, object vaData, bool bEndOfData)
        {
            this.sFilename = sFilename;
            this.vaData = vaData;
            this.bEndOfData = bEndOfData;
        }
    }

    public delegate void _IXceedZipEvents_QueryMemoryFileEventHandler(object sender, _IXceedZipEvents_QueryMemoryFileEvent e);

    /// <summary>
    /// The only event here whose sFilename is a ref parameter. After the raise, both the name and
    /// bFileProvided are written back, so the name can be replaced.
    /// </summary>
    public class _IXceedZipEvents_QueryMemoryFileEvent
    {
        public string sFilename;
        public bool bFileProvided;

        public _IXceedZipEvents_QueryMemoryFileEvent(string sFilename, bool bFileProvided)
        {
            this.sFilename = sFilename;
            this.bFileProvided = bFileProvided;
        }
    }

    public delegate void _IXceedZipEvents_ZipCommentEventHandler(object sender, _IXceedZipEvents_ZipCommentEvent e);

    /// <summary>
    /// Single-field event whose sComment is both input and output. The string left in it after the
    /// raise replaces the component's value.
    /// </summary>
    public class _IXceedZipEvents_ZipCommentEvent
    {
        public string sComment;

        public _IXceedZipEvents_ZipCommentEvent(string sComment)
        {
            this.sComment = sComment;
        }
    }

    public delegate void _IXceedZipEvents_ProcessCompletedEventHandler(object sender, _IXceedZipEvents_ProcessCompletedEvent e);

    /// <summary>
    /// Int-sized completion event. A byte total above 2,147,483,647 cannot be represented in
    /// lBytesProcessed, whereas ProcessCompleted64Event carries it as long.
    /// </summary>
    public class _IXceedZipEvents_ProcessCompletedEvent
    {
        public int lFilesProcessed;
        public int lBytesProcessed;
        public xcdError xResult;

        public _IXceedZipEvents_ProcessCompletedEvent(int lFilesProcessed, int lBytesProcessed, xcdError xResult)
        {
            this.lFilesProcessed = lFilesProcessed;
            this.lBytesProcessed = lBytesProcessed;
            this.xResult = xResult;
        }
    }

    public delegate void _IXceedZipEvents_DiskNotEmptyEventHandler(object sender, _IXceedZipEvents_DiskNotEmptyEvent e);

    /// <summary>
    /// nDiskNumber is input only, and bErase is copied back after the raise.
    /// </summary>
    public class _IXceedZipEvents_DiskNotEmptyEvent
    {
        public int nDiskNumber;
        public bool bErase;

        public _IXceedZipEvents_DiskNotEmptyEvent(int nDiskNumber, bool bErase)
        {
            this.nDiskNumber = nDiskNumber;
            this.bErase = bErase;
        }
    }

    public delegate void _IXceedZipEvents_GlobalStatusEventHandler(object sender, _IXceedZipEvents_GlobalStatusEvent e);

    /// <summary>
    /// Int-sized global progress. All three fields are input only.
    /// </summary>
    public class _IXceedZipEvents_GlobalStatusEvent
    {
        public int lFilesProcessed;
        public int lBytesProcessed;
        public short nPercent;

        public _IXceedZipEvents_GlobalStatusEvent(int lFilesProcessed, int lBytesProcessed, short nPercent)
        {
            this.lFilesProcessed = lFilesProcessed;
            this.lBytesProcessed = lBytesProcessed;
            this.nPercent = nPercent;
        }
    }

    public delegate void _IXceedZipEvents_FileStatusEventHandler(object sender, _IXceedZipEvents_FileStatusEvent e);

    /// <summary>
    /// Int-sized per-file progress. Nothing is returned.
    /// </summary>
    public class _IXceedZipEvents_FileStatusEvent
    {
        public string sFilename;
        public int lBytesProcessed;
        public short nPercent;

        public _IXceedZipEvents_FileStatusEvent(string sFilename, int lBytesProcessed, short nPercent)
        {
            this.sFilename = sFilename;
            this.lBytesProcessed = lBytesProcessed;
            this.nPercent = nPercent;
        }
    }

    public delegate void _IXceedZipEvents_TestingFileEventHandler(object sender, _IXceedZipEvents_TestingFileEvent e);

    /// <summary>
    /// Read-only int-sized testing notice.
    /// </summary>
    public class _IXceedZipEvents_TestingFileEvent
    {
        public string sFilename;
        public int lSize;

        public _IXceedZipEvents_TestingFileEvent(string sFilename, int lSize)
        {
            this.sFilename = sFilename;
            this.lSize = lSize;
        }
    }

    public delegate void _IXceedZipEvents_RemovingFileEventHandler(object sender, _IXceedZipEvents_RemovingFileEvent e);

    /// <summary>
    /// Read-only int-sized removing notice.
    /// </summary>
    public class _IXceedZipEvents_RemovingFileEvent
    {
        public string sFilename;
        public int lSize;

        public _IXceedZipEvents_RemovingFileEvent(string sFilename, int lSize)
        {
            this.sFilename = sFilename;
            this.lSize = lSize;
        }
    }

    public delegate void _IXceedZipEvents_SkippingFileEventHandler(object sender, _IXceedZipEvents_SkippingFileEvent e);

    /// <summary>
    /// Read-only int-sized skipping notice, with the reason enum passed through.
    /// </summary>
    public class _IXceedZipEvents_SkippingFileEvent
    {
        public string sFilename;
        public int lSize;
        public xcdSkippingReason xReason;

        public _IXceedZipEvents_SkippingFileEvent(string sFilename, int lSize, xcdSkippingReason xReason)
        {
            this.sFilename = sFilename;
            this.lSize = lSize;
            this.xReason = xReason;
        }
    }

    public delegate void _IXceedZipEvents_UnzipPreprocessingFileEventHandler(object sender, _IXceedZipEvents_UnzipPreprocessingFileEvent e);

    /// <summary>
    /// Int-sized unzip preprocessing. sDestFilename and bExcluded are both returned, as in the 64
    /// form.
    /// </summary>
    public class _IXceedZipEvents_UnzipPreprocessingFileEvent
    {
        public string sFilename;
        public int lSize;
        public string sDestFilename;
        public bool bExcluded;

        public _IXceedZipEvents_UnzipPreprocessingFileEvent(string sFilename, int lSize, string sDestFilename, bool bExcluded)
        {
            this.sFilename = sFilename;
            this.lSize = lSize;
            this.sDestFilename = sDestFilename;
            this.bExcluded = bExcluded;
        }
    }

    public delegate void _IXceedZipEvents_ZipPreprocessingFileEventHandler(object sender, _IXceedZipEvents_ZipPreprocessingFileEvent e);

    /// <summary>
    /// Int-sized zip preprocessing. sFilenameInZip and bExcluded are both returned.
    /// </summary>
    public class _IXceedZipEvents_ZipPreprocessingFileEvent
    {
        public string sFilename;
        public int lSize;
        public string sFilenameInZip;
        public bool bExcluded;

        public _IXceedZipEvents_ZipPreprocessingFileEvent(string sFilename, int lSize, string sFilenameInZip, bool bExcluded)
        {
            this.sFilename = sFilename;
            this.lSize = lSize;
            this.sFilenameInZip = sFilenameInZip;
            this.bExcluded = bExcluded;
        }
    }

    public delegate void _IXceedZipEvents_InsertDiskEventHandler(object sender, _IXceedZipEvents_InsertDiskEvent e);

    /// <summary>
    /// Same shape as DiskNotEmptyEvent. nDiskNumber is input, and bDiskInserted is copied back to
    /// the component.
    /// </summary>
    public class _IXceedZipEvents_InsertDiskEvent
    {
        public int nDiskNumber;
        public bool bDiskInserted;

        public _IXceedZipEvents_InsertDiskEvent(int nDiskNumber, bool bDiskInserted)
        {
            this.nDiskNumber = nDiskNumber;
            this.bDiskInserted = bDiskInserted;
        }
    }

    public delegate void _IXceedZipEvents_PreviewingFileEventHandler(object sender, _IXceedZipEvents_PreviewingFileEvent e);

    /// <summary>
    /// Read-only. Both sizes are int.
    /// </summary>
    public class _IXceedZipEvents_PreviewingFileEvent
    {
        public string sFilename;
        public int lSize;
        public int lCompressedSize;

        public _IXceedZipEvents_PreviewingFileEvent(string sFilename, int lSize, int lCompressedSize)
        {
            this.sFilename = sFilename;
            this.lSize = lSize;
            this.lCompressedSize = lCompressedSize;
        }
    }

    public delegate void _IXceedZipEvents_ListingFileEventHandler(object sender, _IXceedZipEvents_ListingFileEvent e);

    /// <summary>
    /// Read-only int-sized listing entry with the DateTime stored as given.
    /// </summary>
    public class _IXceedZipEvents_ListingFileEvent
    {
        public string sFilename;
        public int lSize;
        public int lCompressedSize;
        public DateTime dtLastModified;

        public _IXceedZipEvents_ListingFileEvent(string sFilename, int lSize, int lCompressedSize, DateTime dtLastModified)
        {
            this.sFilename = sFilename;
            this.lSize = lSize;
            this.lCompressedSize = lCompressedSize;
            this.dtLastModified = dtLastModified;
        }
    }

    /// <summary>
    /// Receives the component's events through the connection point that CreateSink opens, builds
    /// each event's argument object and hands it to the parent control's RaiseOn method. Values a
    /// handler answers (the ref parameters) are copied back to the component once it returns.
    /// </summary>
    public class AxXceedZipEventMulticaster : _IXceedZipEvents
    {
        /// <summary>
        /// Set once in the constructor and used as both the target and the sender argument of every
        /// RaiseOn call. It must be non-null before any event arrives, since every method
        /// dereferences it without a check.
        /// </summary>
        private AxXceedZip parent;

        public AxXceedZipEventMulticaster(AxXceedZip parent)
        {
            this.parent = parent;
        }

        /// <summary>
        /// Shape shared by every method without ref parameters: build the argument object, raise,
        /// return. The object is not kept, so anything written into it later is lost.
        /// </summary>
        public virtual void MovingTempFileStatus(short nPercent)
        {
            _IXceedZipEvents_MovingTempFileStatusEvent movingTempFileStatusEvent = new _IXceedZipEvents_MovingTempFileStatusEvent(nPercent);
            parent.RaiseOnMovingTempFileStatus(parent, movingTempFileStatusEvent);
        }

        public virtual void WritingZipContentsStatus(short nPercent)
        {
            _IXceedZipEvents_WritingZipContentsStatusEvent writingZipContentsStatusEvent = new _IXceedZipEvents_WritingZipContentsStatusEvent(nPercent);
            parent.RaiseOnWritingZipContentsStatus(parent, writingZipContentsStatusEvent);
        }

        /// <summary>
        /// The copy-back must come after the raise. Reading the field first would return the value
        /// the component sent. For example, bExcluded arrives false,
        /// RaiseOnConvertPreprocessingFile64 leaves the field true, and the component receives
        /// true. If the raise throws, the assignment is skipped and bExcluded keeps its incoming
        /// value.
        /// </summary>
        public virtual void ConvertPreprocessingFile64(string sFilename, long lSize, ref bool bExcluded)
        {
            _IXceedZipEvents_ConvertPreprocessingFile64Event convertPreprocessingFile64Event = new _IXceedZipEvents_ConvertPreprocessingFile64Event(sFilename, lSize, bExcluded);
            parent.RaiseOnConvertPreprocessingFile64(parent, convertPreprocessingFile64Event);
            bExcluded = convertPreprocessingFile64Event.bExcluded;
        }

        /// <summary>
        /// The same build, raise and copy-back order, with bSkipFile as the only returned value.
        /// </summary>
        public virtual void DeletingFile64(string sFilename, long lSize, ref bool bSkipFile)
        {
            _IXceedZipEvents_DeletingFile64Event deletingFile64Event = new _IXceedZipEvents_DeletingFile64Event(sFilename, lSize, bSkipFile);
            parent.RaiseOnDeletingFile64(parent, deletingFile64Event);
            bSkipFile = deletingFile64Event.bSkipFile;
        }

        /// <summary>
        /// The two sizes go in as long, and only bReplaceFile comes back out.
        /// </summary>
        public virtual void ReplacingFile64(string sFilename, long lOldSize, long lNewSize, ref bool bReplaceFile)
        {
            _IXceedZipEvents_ReplacingFile64Event replacingFile64Event = new _IXceedZipEvents_ReplacingFile64Event(sFilename, lOldSize, lNewSize, bReplaceFile);
            parent.RaiseOnReplacingFile64(parent, replacingFile64Event);
            bReplaceFile = replacingFile64Event.bReplaceFile;
        }

        /// <summary>
        /// No ref parameters, so the component learns nothing from the raise. The argument object
        /// is discarded when the method returns.
        /// </summary>
        public virtual void ProcessCompleted64(int lFilesProcessed, long lBytesProcessed, xcdError xResult)
        {
            _IXceedZipEvents_ProcessCompleted64Event processCompleted64Event = new _IXceedZipEvents_ProcessCompleted64Event(lFilesProcessed, lBytesProcessed, xResult);
            parent.RaiseOnProcessCompleted64(parent, processCompleted64Event);
        }

        public virtual void GlobalStatus64(int lFilesProcessed, long lBytesProcessed, short nPercent)
        {
            _IXceedZipEvents_GlobalStatus64Event globalStatus64Event = new _IXceedZipEvents_GlobalStatus64Event(lFilesProcessed, lBytesProcessed, nPercent);
            parent.RaiseOnGlobalStatus64(parent, globalStatus64Event);
        }

        /// <summary>
        /// The name, byte count and percent go into the object, and none of them is read back.
        /// </summary>
        public virtual void FileStatus64(string sFilename, long lBytesProcessed, short nPercent)
        {
            _IXceedZipEvents_FileStatus64Event fileStatus64Event = new _IXceedZipEvents_FileStatus64Event(sFilename, lBytesProcessed, nPercent);
            parent.RaiseOnFileStatus64(parent, fileStatus64Event);
        }

        public virtual void TestingFile64(string sFilename, long lSize)
        {
            _IXceedZipEvents_TestingFile64Event testingFile64Event = new _IXceedZipEvents_TestingFile64Event(sFilename, lSize);
            parent.RaiseOnTestingFile64(parent, testingFile64Event);
        }

        public virtual void RemovingFile64(string sFilename, long lSize)
        {
            _IXceedZipEvents_RemovingFile64Event removingFile64Event = new _IXceedZipEvents_RemovingFile64Event(sFilename, lSize);
            parent.RaiseOnRemovingFile64(parent, removingFile64Event);
        }

        /// <summary>
        /// The xReason enum is passed through unchanged to RaiseOnSkippingFile64.
        /// </summary>
        public virtual void SkippingFile64(string sFilename, long lSize, xcdSkippingReason xReason)
        {
            _IXceedZipEvents_SkippingFile64Event skippingFile64Event = new _IXceedZipEvents_SkippingFile64Event(sFilename, lSize, xReason);
            parent.RaiseOnSkippingFile64(parent, skippingFile64Event);
        }

        /// <summary>
        /// Two values are copied back, in order: sDestFilename and then bExcluded. An exception
        /// from the raise skips both assignments, so neither ref parameter changes.
        /// </summary>
        public virtual void UnzipPreprocessingFile64(string sFilename, long lSize, ref string sDestFilename, ref bool bExcluded)
        {
            _IXceedZipEvents_UnzipPreprocessingFile64Event unzipPreprocessingFile64Event = new _IXceedZipEvents_UnzipPreprocessingFile64Event(sFilename, lSize, sDestFilename, bExcluded);
            parent.RaiseOnUnzipPreprocessingFile64(parent, unzipPreprocessingFile64Event);
            sDestFilename = unzipPreprocessingFile64Event.sDestFilename;
            bExcluded = unzipPreprocessingFile64Event.bExcluded;
        }

        /// <summary>
        /// Returns sFilenameInZip and bExcluded, in the same order and with the same exception
        /// behaviour as the unzip form.
        /// </summary>
        public virtual void ZipPreprocessingFile64(string sFilename, long lSize, ref string sFilenameInZip, ref bool bExcluded)
        {
            _IXceedZipEvents_ZipPreprocessingFile64Event zipPreprocessingFile64Event = new _IXceedZipEvents_ZipPreprocessingFile64Event(sFilename, lSize, sFilenameInZip, bExcluded);
            parent.RaiseOnZipPreprocessingFile64(parent, zipPreprocessingFile64Event);
            sFilenameInZip = zipPreprocessingFile64Event.sFilenameInZip;
            bExcluded = zipPreprocessingFile64Event.bExcluded;
        }

        public virtual void PreviewingFile64(string sFilename, long lSize, long lCompressedSize)
        {
            _IXceedZipEvents_PreviewingFile64Event previewingFile64Event = new _IXceedZipEvents_PreviewingFile64Event(sFilename, lSize, lCompressedSize);
            parent.RaiseOnPreviewingFile64(parent, previewingFile64Event);
        }

        /// <summary>
        /// Read-only. The DateTime is stored as delivered.
        /// </summary>
        public virtual void ListingFile64(string sFilename, long lSize, long lCompressedSize, DateTime dtLastModified)
        {
            _IXceedZipEvents_ListingFile64Event listingFile64Event = new _IXceedZipEvents_ListingFile64Event(sFilename, lSize, lCompressedSize, dtLastModified);
            parent.RaiseOnListingFile64(parent, listingFile64Event);
        }

        /// <summary>
        /// Int-sized counterpart of ConvertPreprocessingFile64, with the same copy-back of
        /// bExcluded.
        /// </summary>
        public virtual void ConvertPreprocessingFile(string sFilename, int lSize, ref bool bExcluded)
        {
            _IXceedZipEvents_ConvertPreprocessingFileEvent convertPreprocessingFileEvent = new _IXceedZipEvents_ConvertPreprocessingFileEvent(sFilename, lSize, bExcluded);
            parent.RaiseOnConvertPreprocessingFile(parent, convertPreprocessingFileEvent);
            bExcluded = convertPreprocessingFileEvent.bExcluded;
        }

        /// <summary>
        /// Returns bSkipFile after RaiseOnDeletingFile, as the 64 form does.
        /// </summary>
        public virtual void DeletingFile(string sFilename, int lSize, ref bool bSkipFile)
        {
            _IXceedZipEvents_DeletingFileEvent deletingFileEvent = new _IXceedZipEvents_DeletingFileEvent(sFilename, lSize, bSkipFile);
            parent.RaiseOnDeletingFile(parent, deletingFileEvent);
            bSkipFile = deletingFileEvent.bSkipFile;
        }

        public virtual void ZipContentsStatus(short nPercent)
        {
            _IXceedZipEvents_ZipContentsStatusEvent zipContentsStatusEvent = new _IXceedZipEvents_ZipContentsStatusEvent(nPercent);
            parent.RaiseOnZipContentsStatus(parent, zipContentsStatusEvent);
        }

        /// <summary>
        /// Sizes go in as int, and only bReplaceFile is returned.
        /// </summary>
        public virtual void ReplacingFile(string sFilename, int lOldSize, int lNewSize, ref bool bReplaceFile)
        {
            _IXceedZipEvents_ReplacingFileEvent replacingFileEvent = new _IXceedZipEvents_ReplacingFileEvent(sFilename, lOldSize, lNewSize, bReplaceFile);
            parent.RaiseOnReplacingFile(parent, replacingFileEvent);
            bReplaceFile = replacingFileEvent.bReplaceFile;
        }

        /// <summary>
        /// Both sNewPassword and bRetry are read back after the raise. The incoming sNewPassword is
        /// what the component passed, and it is returned unchanged unless the field was reassigned.
        /// </summary>
        public virtual void InvalidPassword(string sFilename, ref string sNewPassword, ref bool bRetry)
        {
            _IXceedZipEvents_InvalidPasswordEvent invalidPasswordEvent = new _IXceedZipEvents_InvalidPasswordEvent(sFilename, sNewPassword, bRetry);
            parent.RaiseOnInvalidPassword(parent, invalidPasswordEvent);
            sNewPassword = invalidPasswordEvent.sNewPassword;
            bRetry = invalidPasswordEvent.bRetry;
        }

        public virtual void Warning(string sFilename, xcdWarning xWarning)
        {
            _IXceedZipEvents_WarningEvent warningEvent = new _IXceedZipEvents_WarningEvent(sFilename, xWarning);
            parent.RaiseOnWarning(parent, warningEvent);
        }

        /// <summary>
        /// vaData and bEndOfData are passed by value here. Unlike ZippingMemoryFile, nothing
        /// written into the event object reaches the component.
        /// </summary>
        public virtual void UnzippingMemoryFile(string sFilename, object vaData, bool bEndOfData)
        {
            _IXceedZipEvents_UnzippingMemoryFileEvent unzippingMemoryFileEvent = new _IXceedZipEvents_UnzippingMemoryFileEvent(sFilename, vaData, bEndOfData);
            parent.RaiseOnUnzippingMemoryFile(parent, unzippingMemoryFileEvent);
        }

        /// <summary>
        /// Both ref values are read back. vaData is returned as whatever object reference the field
        /// holds, with no type check or conversion in this layer.
        /// </summary>
        public virtual void ZippingMemoryFile(string sFilename, ref object vaData, ref bool bEndOfData)
        {
            _IXceedZipEvents_ZippingMemoryFileEvent zippingMemoryFileEvent = new _IXceedZipEvents_ZippingMemoryFileEvent(sFilename, vaData, bEndOfData);
            parent.RaiseOnZippingMemoryFile(parent, zippingMemoryFileEvent);
            vaData = zippingMemoryFileEvent.vaData;
            bEndOfData = zippingMemoryFileEvent.bEndOfData;
        }

        /// <summary>
        /// The only method that passes sFilename by ref. The name is written back first, then
        /// bFileProvided.
        /// </summary>
        public virtual void QueryMemoryFile(ref string sFilename, ref bool bFileProvided)
        {
            _IXceedZipEvents_QueryMemoryFileEvent queryMemoryFileEvent = new _IXceedZipEvents_QueryMemoryFileEvent(sFilename, bFileProvided);
            parent.RaiseOnQueryMemoryFile(parent, queryMemoryFileEvent);
            sFilename = queryMemoryFileEvent.sFilename;
            bFileProvided = queryMemoryFileEvent.bFileProvided;
        }

        /// <summary>
        /// The comment string goes in and whatever string the field holds after RaiseOnZipComment
        /// comes back.
        /// </summary>
        public virtual void ZipComment(ref string sComment)
        {
            _IXceedZipEvents_ZipCommentEvent zipCommentEvent = new _IXceedZipEvents_ZipCommentEvent(sComment);
            parent.RaiseOnZipComment(parent, zipCommentEvent);
            sComment = zipCommentEvent.sComment;
        }

        /// <summary>
        /// Read-only int-sized completion. The argument object is discarded after the raise.
        /// </summary>
        public virtual void ProcessCompleted(int lFilesProcessed, int lBytesProcessed, xcdError xResult)
        {
            _IXceedZipEvents_ProcessCompletedEvent processCompletedEvent = new _IXceedZipEvents_ProcessCompletedEvent(lFilesProcessed, lBytesProcessed, xResult);
            parent.RaiseOnProcessCompleted(parent, processCompletedEvent);
        }

        /// <summary>
        /// nDiskNumber is input only, and bErase is copied back after RaiseOnDiskNotEmpty.
        /// </summary>
        public virtual void DiskNotEmpty(int nDiskNumber, ref bool bErase)
        {
            _IXceedZipEvents_DiskNotEmptyEvent diskNotEmptyEvent = new _IXceedZipEvents_DiskNotEmptyEvent(nDiskNumber, bErase);
            parent.RaiseOnDiskNotEmpty(parent, diskNotEmptyEvent);
            bErase = diskNotEmptyEvent.bErase;
        }

        /// <summary>
        /// Read-only int-sized global progress.
        /// </summary>
        public virtual void GlobalStatus(int lFilesProcessed, int lBytesProcessed, short nPercent)
        {
            _IXceedZipEvents_GlobalStatusEvent globalStatusEvent = new _IXceedZipEvents_GlobalStatusEvent(lFilesProcessed, lBytesProcessed, nPercent);
            parent.RaiseOnGlobalStatus(parent, globalStatusEvent);
        }

        /// <summary>
        /// Read-only int-sized per-file progress.
        /// </summary>
        public virtual void FileStatus(string sFilename, int lBytesProcessed, short nPercent)
        {
            _IXceedZipEvents_FileStatusEvent fileStatusEvent = new _IXceedZipEvents_FileStatusEvent(sFilename, lBytesProcessed, nPercent);
            parent.RaiseOnFileStatus(parent, fileStatusEvent);
        }

        public virtual void TestingFile(string sFilename, int lSize)
        {
            _IXceedZipEvents_TestingFileEvent testingFileEvent = new _IXceedZipEvents_TestingFileEvent(sFilename, lSize);
            parent.RaiseOnTestingFile(parent, testingFileEvent);
        }

        /// <summary>
        /// Read-only. The name and size reach RaiseOnRemovingFile and nothing returns.
        /// </summary>
        public virtual void RemovingFile(string sFilename, int lSize)
        {
            _IXceedZipEvents_RemovingFileEvent removingFileEvent = new _IXceedZipEvents_RemovingFileEvent(sFilename, lSize);
            parent.RaiseOnRemovingFile(parent, removingFileEvent);
        }

        public virtual void SkippingFile(string sFilename, int lSize, xcdSkippingReason xReason)
        {
            _IXceedZipEvents_SkippingFileEvent skippingFileEvent = new _IXceedZipEvents_SkippingFileEvent(sFilename, lSize, xReason);
            parent.RaiseOnSkippingFile(parent, skippingFileEvent);
        }

        /// <summary>
        /// Returns sDestFilename and bExcluded, in that order, after the raise.
        /// </summary>
        public virtual void UnzipPreprocessingFile(string sFilename, int lSize, ref string sDestFilename, ref bool bExcluded)
        {
            _IXceedZipEvents_UnzipPreprocessingFileEvent unzipPreprocessingFileEvent = new _IXceedZipEvents_UnzipPreprocessingFileEvent(sFilename, lSize, sDestFilename, bExcluded);
            parent.RaiseOnUnzipPreprocessingFile(parent, unzipPreprocessingFileEvent);
            sDestFilename = unzipPreprocessingFileEvent.sDestFilename;
            bExcluded = unzipPreprocessingFileEvent.bExcluded;
        }

        /// <summary>
        /// Returns sFilenameInZip and bExcluded, in that order, after the raise.
        /// </summary>
        public virtual void ZipPreprocessingFile(string sFilename, int lSize, ref string sFilenameInZip, ref bool bExcluded)
        {
            _IXceedZipEvents_ZipPreprocessingFileEvent zipPreprocessingFileEvent = new _IXceedZipEvents_ZipPreprocessingFileEvent(sFilename, lSize, sFilenameInZip, bExcluded);
            parent.RaiseOnZipPreprocessingFile(parent, zipPreprocessingFileEvent);
            sFilenameInZip = zipPreprocessingFileEvent.sFilenameInZip;
            bExcluded = zipPreprocessingFileEvent.bExcluded;
        }

        /// <summary>
        /// bDiskInserted is copied back, and nDiskNumber is input only.
        /// </summary>
        public virtual void InsertDisk(int nDiskNumber, ref bool bDiskInserted)
        {
            _IXceedZipEvents_InsertDiskEvent insertDiskEvent = new _IXceedZipEvents_InsertDiskEvent(nDiskNumber, bDiskInserted);
            parent.RaiseOnInsertDisk(parent, insertDiskEvent);
            bDiskInserted = insertDiskEvent.bDiskInserted;
        }

        /// <summary>
        /// Read-only int-sized previewing notice.
        /// </summary>
        public virtual void PreviewingFile(string sFilename, int lSize, int lCompressedSize)
        {
            _IXceedZipEvents_PreviewingFileEvent previewingFileEvent = new _IXceedZipEvents_PreviewingFileEvent(sFilename, lSize, lCompressedSize);
            parent.RaiseOnPreviewingFile(parent, previewingFileEvent);
        }

        /// <summary>
        /// Read-only int-sized listing notice. It is the int counterpart of ListingFile64.
        /// </summary>
        public virtual void ListingFile(string sFilename, int lSize, int lCompressedSize, DateTime dtLastModified)
        {
            _IXceedZipEvents_ListingFileEvent listingFileEvent = new _IXceedZipEvents_ListingFileEvent(sFilename, lSize, lCompressedSize, dtLastModified);
            parent.RaiseOnListingFile(parent, listingFileEvent);
        }
    }
}
