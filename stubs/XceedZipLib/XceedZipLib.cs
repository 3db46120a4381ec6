// Stand-in for the Xceed Zip component's type library (XceedZipLib), which cannot be had here.
// It holds only what AxXceedZipLib's wrapper and event multicaster use: the IXceedZip interface,
// the _IXceedZipEvents event interface and the enums their signatures name. There is no component
// behind it: on Windows the installed ActiveX control supplies the real objects.
using System;

namespace XceedZipLib
{
    public enum xcdCompressionLevel { NoCompression = 0, LowCompression = 1, MediumCompression = 6, HighCompression = 9 }
    public enum xcdCompressionMethod { Stored = 0, Deflated = 8 }
    [Flags]
    public enum xcdFileAttributes { None = 0, ReadOnly = 1, Hidden = 2, System = 4, Folder = 16, Archive = 32 }
    public enum xcdCurrentOperation { None, Zipping, Unzipping, Listing, Previewing, Testing, Removing, Converting }
    public enum xcdDiskSpanning { NoSpanning, AutoSpanning }
    [Flags]
    public enum xcdExtraHeader { None = 0, ExtendedTimeStamp = 1, SecurityDescriptor = 2, UnicodeFilename = 4 }
    public enum xcdSfxExistingFileBehavior { Ask, Skip, Overwrite }
    [Flags]
    public enum xcdEvents { None = 0, ListingFile = 1, PreviewingFile = 2, FileStatus = 4, GlobalStatus = 8, All = -1 }
    public enum xcdError { Success = 0, ProcessStarted, Warnings, NothingToDo, UserAbort, FileNotFound, NotAZipFile, WrongPassword }
    public enum xcdUpdateZipDateOptions { Latest, Oldest, Current }
    public enum xcdContentsFormat { Collection, Text }
    public enum xcdValueType { Error, Warning, SkippingReason }
    public enum xcdSfxStrings { Title, Introduction, License }
    public enum xcdSfxMessages { Success, Failure, InsertDisk }
    public enum xcdSfxButtons { Ok, Cancel, Browse }
    public enum xcdSkippingReason { Excluded, NotExisting, OlderDate, OlderVersion, Existing, Unreadable }
    public enum xcdWarning { FilenameChanged, AttributesNotSet, DateNotSet }

    /// <summary>
    /// Unlike the interface that the type library import produces, which carries ComImport and Guid
    /// attributes, this interface and _IXceedZipEvents have no COM attributes at all, so nothing
    /// here ties them to the installed control, and no implementation or event source stands behind
    /// any member.
    /// </summary>
    public interface IXceedZip
    {
        bool Abort { get; set; }
        string BasePath { get; set; }
        xcdCompressionLevel CompressionLevel { get; set; }
        string EncryptionPassword { get; set; }
        xcdFileAttributes RequiredFileAttributes { get; set; }
        xcdFileAttributes ExcludedFileAttributes { get; set; }
        string FilesToProcess { get; set; }
        string FilesToExclude { get; set; }
        object MinDateToProcess { get; set; }
        object MaxDateToProcess { get; set; }
        int MinSizeToProcess { get; set; }
        int MaxSizeToProcess { get; set; }
        int SplitSize { get; set; }
        bool PreservePaths { get; set; }
        bool ProcessSubfolders { get; set; }
        bool SkipIfExisting { get; set; }
        bool SkipIfNotExisting { get; set; }
        bool SkipIfOlderDate { get; set; }
        bool SkipIfOlderVersion { get; set; }
        string TempFolder { get; set; }
        bool UseTempFile { get; set; }
        string UnzipToFolder { get; set; }
        string ZipFilename { get; set; }
        xcdCurrentOperation CurrentOperation { get; }
        xcdDiskSpanning SpanMultipleDisks { get; set; }
        xcdExtraHeader ExtraHeaders { get; set; }
        bool ZipOpenedFiles { get; set; }
        bool BackgroundProcessing { get; set; }
        string SfxBinaryModule { get; set; }
        string SfxDefaultPassword { get; set; }
        string SfxDefaultUnzipToFolder { get; set; }
        xcdSfxExistingFileBehavior SfxExistingFileBehavior { get; set; }
        string SfxReadmeFile { get; set; }
        string SfxExecuteAfter { get; set; }
        bool SfxInstallMode { get; set; }
        string SfxProgramGroup { get; set; }
        string SfxProgramGroupItems { get; set; }
        string SfxExtensionsToAssociate { get; set; }
        string SfxIconFilename { get; set; }
        string SfxFilesToCopy { get; set; }
        string SfxFilesToRegister { get; set; }
        string SfxRegistryKeys { get; set; }
        bool DeleteZippedFiles { get; set; }
        int FirstDiskFreeSpace { get; set; }
        int MinDiskFreeSpace { get; set; }
        xcdEvents EventsToTrigger { get; set; }
        xcdCompressionMethod CompressionMethod { get; set; }
        bool Use64BitEvents { get; set; }

        xcdError UpdateZipDate(xcdUpdateZipDateOptions xOptions);
        xcdError GetZipFileInformation64(ref object vaNbFiles, ref object vaCompressedSizeLow, ref object vaCompressedSizeHigh, ref object vaUncompressedSizeLow, ref object vaUncompressedSizeHigh, ref object vaCompressionRatio, ref object vaIsSpanned);
        xcdError GetZipContentsEx(ref object xContents, xcdContentsFormat xFormat);
        void SfxAddRegistryKey(string sKey, string sValueName, object vaValue);
        void SfxAddFileToRegister(string sDllServer);
        void SfxAddFileToCopy(string sSource, string sDestination);
        void SfxAddExecuteAfter(string sApplication, string sParameters);
        xcdError GetZipContents(ref object xContents, xcdContentsFormat xFormat);
        string GetErrorDescription(xcdValueType xType, int lValue);
        bool SfxSaveConfig(string sConfigFilename);
        bool SfxLoadConfig(string sConfigFilename);
        bool License(string sLicense);
        xcdError Convert(string sDestFilename);
        void SfxClearStrings();
        void SfxClearMessages();
        void SfxClearButtons();
        void SfxResetStrings();
        void SfxResetMessages();
        void SfxResetButtons();
        void SfxAddExtensionToAssociate(string sExtension, string sApplication, string sDescription);
        void SfxAddProgramGroupItem(string sApplication, string sDescription);
        void AboutBox();
        xcdError GetZipFileInformation(ref int lNbFiles, ref int lCompressedSize, ref int lUncompressedSize, ref short nCompressionRatio, ref bool bSpanned);
        xcdError TestZipFile(bool bCheckCompressedData);
        xcdError RemoveFiles();
        xcdError Unzip();
        xcdError Zip();
        xcdError ListZipContents();
        xcdError PreviewFiles(bool bCalcCompSize);
        void AddFilesToExclude(string sFileMask);
        void AddFilesToProcess(string sFileMask);
        void set_SfxStrings(xcdSfxStrings xIndex, string pVal);
        string get_SfxStrings(xcdSfxStrings xIndex);
        void set_SfxMessages(xcdSfxMessages xIndex, string pVal);
        string get_SfxMessages(xcdSfxMessages xIndex);
        void set_SfxButtons(xcdSfxButtons xIndex, string pVal);
        string get_SfxButtons(xcdSfxButtons xIndex);
    }

    /// <summary>The component's events, one method each; ref parameters carry a handler's answer back.</summary>
    public interface _IXceedZipEvents
    {
        void MovingTempFileStatus(short nPercent);
        void WritingZipContentsStatus(short nPercent);
        void ConvertPreprocessingFile64(string sFilename, long lSize, ref bool bExcluded);
        void DeletingFile64(string sFilename, long lSize, ref bool bSkipFile);
        void ReplacingFile64(string sFilename, long lOldSize, long lNewSize, ref bool bReplaceFile);
        void ProcessCompleted64(int lFilesProcessed, long lBytesProcessed, xcdError xResult);
        void GlobalStatus64(int lFilesProcessed, long lBytesProcessed, short nPercent);
        void FileStatus64(string sFilename, long lBytesProcessed, short nPercent);
        void TestingFile64(string sFilename, long lSize);
        void RemovingFile64(string sFilename, long lSize);
        void SkippingFile64(string sFilename, long lSize, xcdSkippingReason xReason);
        void UnzipPreprocessingFile64(string sFilename, long lSize, ref string sDestFilename, ref bool bExcluded);
        void ZipPreprocessingFile64(string sFilename, long lSize, ref string sFilenameInZip, ref bool bExcluded);
        void PreviewingFile64(string sFilename, long lSize, long lCompressedSize);
        void ListingFile64(string sFilename, long lSize, long lCompressedSize, DateTime dtLastModified);
        void ConvertPreprocessingFile(string sFilename, int lSize, ref bool bExcluded);
        void DeletingFile(string sFilename, int lSize, ref bool bSkipFile);
        void ZipContentsStatus(short nPercent);
        void ReplacingFile(string sFilename, int lOldSize, int lNewSize, ref bool bReplaceFile);
        void InvalidPassword(string sFilename, ref string sNewPassword, ref bool bRetry);
        void Warning(string sFilename, xcdWarning xWarning);
        void UnzippingMemoryFile(string sFilename, object vaData, bool bEndOfData);
        void ZippingMemoryFile(string sFilename, ref object vaData, ref bool bEndOfData);
        void QueryMemoryFile(ref string sFilename, ref bool bFileProvided);
        void ZipComment(ref string sComment);
        void ProcessCompleted(int lFilesProcessed, int lBytesProcessed, xcdError xResult);
        void DiskNotEmpty(int nDiskNumber, ref bool bErase);
        void GlobalStatus(int lFilesProcessed, int lBytesProcessed, short nPercent);
        void FileStatus(string sFilename, int lBytesProcessed, short nPercent);
        void TestingFile(string sFilename, int lSize);
        void RemovingFile(string sFilename, int lSize);
        void SkippingFile(string sFilename, int lSize, xcdSkippingReason xReason);
        void UnzipPreprocessingFile(string sFilename, int lSize, ref string sDestFilename, ref bool bExcluded);
        void ZipPreprocessingFile(string sFilename, int lSize, ref string sFilenameInZip, ref bool bExcluded);
        void InsertDisk(int nDiskNumber, ref bool bDiskInserted);
        void PreviewingFile(string sFilename, int lSize, int lCompressedSize);
        void ListingFile(string sFilename, int lSize, int lCompressedSize, DateTime dtLastModified);
    }
}
