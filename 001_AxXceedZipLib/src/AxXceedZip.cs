/*
 * Hosts a COM zip component as a Windows Forms control and exposes its members as ordinary .NET
 * properties, methods and events. The AxHost base creates the ActiveX object from the class id,
 * AttachInterfaces stores its IXceedZip interface in ocx, and each property and method wrapper
 * forwards to that interface, throwing InvalidActiveXStateException while ocx is still null.
 * Events flow the other way: CreateSink wraps this control in an AxXceedZipEventMulticaster and
 * connects it to the object's _IXceedZipEvents connection point, and the internal RaiseOn methods
 * fire the matching .NET events to handlers added through synchronized add and remove accessors.
 * DetachSink disconnects that connection when the base class tears the sink down.
 */
using System;
using System.ComponentModel;
using System.Windows.Forms;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using XceedZipLib;
using AxHost = System.Windows.Forms.AxHost;

namespace AxXceedZipLib
{
    /// <summary>
    /// The class id in this attribute and the string passed to the base constructor are the same
    /// GUID, so they must be changed together. DesignTimeVisible(true) lets designers list the
    /// control in their toolboxes.
    /// </summary>
    [ClsidAttribute("{db797690-40e0-11d2-9bd5-0060082ae372}")]    
    [DesignTimeVisibleAttribute(true)]
    public class AxXceedZip : AxHost
    {
        #region ActiveX Control Field Declarations
        /// <summary>
        /// Interface to the hosted object. It is null until AttachInterfaces casts GetOcx()
        /// successfully, and every wrapper below checks it before forwarding. If that cast throws,
        /// the exception is swallowed and the field stays null, so the wrappers keep throwing
        /// InvalidActiveXStateException instead of reaching the object.
        /// </summary>
        private IXceedZip ocx = null;
        /// <summary>
        /// Sink created in CreateSink with a reference back to this control and handed to the
        /// connection point. Holding it in a field keeps it reachable for as long as this control
        /// is.
        /// </summary>
        private AxXceedZipEventMulticaster eventMulticaster = null;
        /// <summary>
        /// Connection handle from ConnectionPointCookie, used only by DetachSink to disconnect. It
        /// keeps its null starting value if the connect attempt in CreateSink throws.
        /// </summary>
        private ConnectionPointCookie cookie = null;
        #endregion

        /// <summary>
        /// Only hands the class id to AxHost, which creates the ActiveX object later in its own
        /// lifecycle, so ocx is still null when this constructor returns.
        /// </summary>
        public AxXceedZip() : base ("db797690-40e0-11d2-9bd5-0060082ae372")
        {
            // Routes AxHost's about-box command to AboutBox below. Because AboutBox checks ocx,
            // using that command before the interfaces are attached throws
            // InvalidActiveXStateException.
            SetAboutBoxDelegate(new AboutBoxDelegate(AboutBox));
        }

        #region ActiveX Control Property Wrappers
        /// <summary>
        /// Browsable(false) hides this from the property grid and Hidden serialization keeps the
        /// designer from writing it into generated code, so it is only read or set from code at run
        /// time. Both accessors forward straight to the object.
        /// </summary>
        [BrowsableAttribute(false)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(2900)]        
        public virtual bool Abort 
        {
            get 
            {
                // The same null guard opens every property and method wrapper in this class. The
                // ActiveXInvokeKind argument records whether a property get, a property set or a
                // method call was attempted, so the exception tells the caller which kind of
                // access failed.
                if (this.ocx == null) 
                {
                    throw new AxHost.InvalidActiveXStateException("Abort", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                // The value is returned exactly as the interop layer delivers it, with no caching
                // in this wrapper, so each read is a fresh call into the object.
                return ocx.Abort;
            }
            set 
            {
                if (this.ocx == null) 
                {
                    throw new AxHost.InvalidActiveXStateException("Abort", AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.Abort = value;
            }
        }

        /// <summary>
        /// Unlike Abort this has no Browsable(false), so the property grid lists it, but Hidden
        /// serialization means values entered in the designer are not written to the form's
        /// generated code and must be set again in code.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(200)]
        public virtual System.String BasePath 
        {
            get 
            {
                if (this.ocx == null) 
                {
                    throw new AxHost.InvalidActiveXStateException("BasePath", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.BasePath;
            }
            set 
            {
                if (this.ocx == null) 
                {
                    throw new AxHost.InvalidActiveXStateException("BasePath", AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.BasePath = value;
            }
        }

        /// <summary>
        /// Typed with the interop enum xcdCompressionLevel, so the value is passed through with no
        /// range check here; a cast integer outside the named members reaches the object as it is.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(400)]        
        public virtual xcdCompressionLevel CompressionLevel 
        {
            get 
            {
                if (this.ocx == null) 
                {
                    throw new AxHost.InvalidActiveXStateException("CompressionLevel", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.CompressionLevel;
            }
            set 
            {
                if (this.ocx == null) 
                {
                    throw new AxHost.InvalidActiveXStateException("CompressionLevel", AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.CompressionLevel = value;
            }
        }

        /// <summary>
        /// A plain string forwarded in both directions; this wrapper performs no conversion, so
        /// null and empty strings are handed to the object unchanged.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(402)]        
        public virtual System.String EncryptionPassword 
        {
            get 
            {
                if (this.ocx == null) 
                {
                    throw new AxHost.InvalidActiveXStateException("EncryptionPassword", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.EncryptionPassword;
            }
            set 
            {
                if (this.ocx == null) 
                {
                    throw new AxHost.InvalidActiveXStateException("EncryptionPassword", AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.EncryptionPassword = value;
            }
        }

        /// <summary>
        /// Forwarded as an xcdFileAttributes value. It is a separate member from
        /// ExcludedFileAttributes below, each with its own dispatch id, and this wrapper does not
        /// check the two for overlap.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(306)]        
        public virtual xcdFileAttributes RequiredFileAttributes 
        {
            get 
            {
                if (this.ocx == null) 
                {
                    throw new AxHost.InvalidActiveXStateException("RequiredFileAttributes", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.RequiredFileAttributes;
            }
            set 
            {
                if (this.ocx == null) 
                {
                    throw new AxHost.InvalidActiveXStateException("RequiredFileAttributes", AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.RequiredFileAttributes = value;
            }
        }

        /// <summary>
        /// Counterpart of RequiredFileAttributes; setting one leaves the other untouched on this
        /// side of the interface.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(307)]        
        public virtual xcdFileAttributes ExcludedFileAttributes 
        {
            get 
            {
                if (this.ocx == null) 
                {
                    throw new AxHost.InvalidActiveXStateException("ExcludedFileAttributes", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.ExcludedFileAttributes;
            }
            set 
            {
                if (this.ocx == null) 
                {
                    throw new AxHost.InvalidActiveXStateException("ExcludedFileAttributes", AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.ExcludedFileAttributes = value;
            }
        }

        /// <summary>
        /// Whole-string access to the object's file selection. AddFilesToProcess further down is a
        /// separate method on the object that takes one mask per call; this setter does not call
        /// it.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(300)]        
        public virtual System.String FilesToProcess 
        {
            get 
            {
                if (this.ocx == null) 
                {
                    throw new AxHost.InvalidActiveXStateException("FilesToProcess", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.FilesToProcess;
            }
            set 
            {
                if (this.ocx == null) 
                {
                    throw new AxHost.InvalidActiveXStateException("FilesToProcess", AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.FilesToProcess = value;
            }
        }

        /// <summary>
        /// Paired with AddFilesToExclude in the method wrappers; this property reads or replaces
        /// the whole string, while that method passes one mask at a time.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(301)]        
        public virtual System.String FilesToExclude 
        {
            get 
            {
                if (this.ocx == null) 
                {
                    throw new AxHost.InvalidActiveXStateException("FilesToExclude", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.FilesToExclude;
            }
            set 
            {
                if (this.ocx == null) 
                {
                    throw new AxHost.InvalidActiveXStateException("FilesToExclude", AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.FilesToExclude = value;
            }
        }

        /// <summary>
        /// The getter applies an explicit DateTime cast to the value the object returns; the setter
        /// passes the DateTime in without conversion.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(302)]        
        public virtual DateTime MinDateToProcess 
        {
            get 
            {
                if (this.ocx == null) 
                {
                    throw new AxHost.InvalidActiveXStateException("MinDateToProcess", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return (DateTime)(ocx.MinDateToProcess);
            }
            set 
            {
                if (this.ocx == null) 
                {
                    throw new AxHost.InvalidActiveXStateException("MinDateToProcess", AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.MinDateToProcess = value;
            }
        }

        /// <summary>
        /// Same explicit cast as MinDateToProcess. No check here keeps this date later than
        /// MinDateToProcess, so an inverted pair reaches the object exactly as set.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(303)]        
        public virtual DateTime MaxDateToProcess 
        {
            get 
            {
                if (this.ocx == null) 
                {
                    throw new AxHost.InvalidActiveXStateException("MaxDateToProcess", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return (DateTime)(ocx.MaxDateToProcess);
            }
            set 
            {
                if (this.ocx == null) 
                {
                    throw new AxHost.InvalidActiveXStateException("MaxDateToProcess", AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.MaxDateToProcess = value;
            }
        }

        /// <summary>
        /// An int, so the largest size it can carry is 2147483647. The wrapper does not compare it
        /// with MaxSizeToProcess.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(304)]        
        public virtual int MinSizeToProcess 
        {
            get 
            {
                if (this.ocx == null) 
                {
                    throw new AxHost.InvalidActiveXStateException("MinSizeToProcess", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.MinSizeToProcess;
            }
            set 
            {
                if (this.ocx == null) 
                {
                    throw new AxHost.InvalidActiveXStateException("MinSizeToProcess", AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.MinSizeToProcess = value;
            }
        }

        /// <summary>
        /// Counterpart of MinSizeToProcess, also an int capped at 2147483647 by its type; negative
        /// values pass through unchanged.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(305)]        
        public virtual int MaxSizeToProcess 
        {
            get 
            {
                if (this.ocx == null) 
                {
                    throw new AxHost.InvalidActiveXStateException("MaxSizeToProcess", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.MaxSizeToProcess;
            }
            set 
            {
                if (this.ocx == null) 
                {
                    throw new AxHost.InvalidActiveXStateException("MaxSizeToProcess", AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.MaxSizeToProcess = value;
            }
        }

        /// <summary>
        /// Forwarded as an int with no check here, so 0 and negative values reach the object as
        /// they are.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(101)]        
        public virtual int SplitSize 
        {
            get 
            {
                if (this.ocx == null) 
                {
                    throw new AxHost.InvalidActiveXStateException("SplitSize", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.SplitSize;
            }
            set 
            {
                if (this.ocx == null) 
                {
                    throw new AxHost.InvalidActiveXStateException("SplitSize", AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.SplitSize = value;
            }
        }

        /// <summary>
        /// Boolean flag forwarded unchanged in both directions; like the other options it is not
        /// persisted by the designer.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(201)]        
        public virtual bool PreservePaths 
        {
            get 
            {
                if (this.ocx == null) 
                {
                    throw new AxHost.InvalidActiveXStateException("PreservePaths", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.PreservePaths;
            }
            set 
            {
                if (this.ocx == null) 
                {
                    throw new AxHost.InvalidActiveXStateException("PreservePaths", AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.PreservePaths = value;
            }
        }

        /// <summary>
        /// Boolean flag forwarded unchanged; it is a separate member from PreservePaths and setting
        /// one does not affect the other here.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(202)]        
        public virtual bool ProcessSubfolders 
        {
            get 
            {
                if (this.ocx == null) 
                {
                    throw new AxHost.InvalidActiveXStateException("ProcessSubfolders", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.ProcessSubfolders;
            }
            set 
            {
                if (this.ocx == null) 
                {
                    throw new AxHost.InvalidActiveXStateException("ProcessSubfolders", AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.ProcessSubfolders = value;
            }
        }

        /// <summary>
        /// First of four independent Skip flags, each mapped to its own dispatch id; the wrapper
        /// does not combine or validate them.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(308)]        
        public virtual bool SkipIfExisting 
        {
            get 
            {
                if (this.ocx == null) 
                {
                    throw new AxHost.InvalidActiveXStateException("SkipIfExisting", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.SkipIfExisting;
            }
            set 
            {
                if (this.ocx == null) 
                {
                    throw new AxHost.InvalidActiveXStateException("SkipIfExisting", AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.SkipIfExisting = value;
            }
        }

        /// <summary>
        /// Independent of SkipIfExisting on this side; setting both to true is passed to the object
        /// without any check.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(309)]        
        public virtual bool SkipIfNotExisting 
        {
            get 
            {
                if (this.ocx == null) 
                {
                    throw new AxHost.InvalidActiveXStateException("SkipIfNotExisting", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.SkipIfNotExisting;
            }
            set 
            {
                if (this.ocx == null) 
                {
                    throw new AxHost.InvalidActiveXStateException("SkipIfNotExisting", AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.SkipIfNotExisting = value;
            }
        }

        /// <summary>
        /// Boolean flag forwarded unchanged; its meaning relative to file dates is decided by the
        /// object, not by this wrapper.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(310)]        
        public virtual bool SkipIfOlderDate 
        {
            get 
            {
                if (this.ocx == null) 
                {
                    throw new AxHost.InvalidActiveXStateException("SkipIfOlderDate", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.SkipIfOlderDate;
            }
            set 
            {
                if (this.ocx == null) 
                {
                    throw new AxHost.InvalidActiveXStateException("SkipIfOlderDate", AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.SkipIfOlderDate = value;
            }
        }

        /// <summary>
        /// Last of the four Skip flags, forwarded unchanged.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(311)]        
        public virtual bool SkipIfOlderVersion 
        {
            get 
            {
                if (this.ocx == null) 
                {
                    throw new AxHost.InvalidActiveXStateException("SkipIfOlderVersion", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.SkipIfOlderVersion;
            }
            set 
            {
                if (this.ocx == null) 
                {
                    throw new AxHost.InvalidActiveXStateException("SkipIfOlderVersion", AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.SkipIfOlderVersion = value;
            }
        }

        /// <summary>
        /// Path string forwarded unchanged. Setting it does not touch UseTempFile; the two are
        /// independent members on the object.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(104)]        
        public virtual System.String TempFolder 
        {
            get 
            {
                if (this.ocx == null) 
                {
                    throw new AxHost.InvalidActiveXStateException("TempFolder", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.TempFolder;
            }
            set 
            {
                if (this.ocx == null) 
                {
                    throw new AxHost.InvalidActiveXStateException("TempFolder", AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.TempFolder = value;
            }
        }

        /// <summary>
        /// Boolean flag forwarded unchanged and independent of TempFolder in this wrapper.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(103)]        
        public virtual bool UseTempFile 
        {
            get 
            {
                if (this.ocx == null) 
                {
                    throw new AxHost.InvalidActiveXStateException("UseTempFile", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.UseTempFile;
            }
            set 
            {
                if (this.ocx == null) 
                {
                    throw new AxHost.InvalidActiveXStateException("UseTempFile", AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.UseTempFile = value;
            }
        }

        /// <summary>
        /// Destination path string forwarded unchanged; the wrapper neither creates nor checks the
        /// folder.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(203)]        
        public virtual System.String UnzipToFolder 
        {
            get 
            {
                if (this.ocx == null) 
                {
                    throw new AxHost.InvalidActiveXStateException("UnzipToFolder", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.UnzipToFolder;
            }
            set 
            {
                if (this.ocx == null) 
                {
                    throw new AxHost.InvalidActiveXStateException("UnzipToFolder", AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.UnzipToFolder = value;
            }
        }

        /// <summary>
        /// Archive path string forwarded unchanged; no file-system check happens in this wrapper
        /// before it reaches the object.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(100)]        
        public virtual System.String ZipFilename 
        {
            get 
            {
                if (this.ocx == null) 
                {
                    throw new AxHost.InvalidActiveXStateException("ZipFilename", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.ZipFilename;
            }
            set 
            {
                if (this.ocx == null) 
                {
                    throw new AxHost.InvalidActiveXStateException("ZipFilename", AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.ZipFilename = value;
            }
        }

        /// <summary>
        /// Read-only: there is no set accessor, so assigning it does not compile. Browsable(false)
        /// keeps it out of the property grid as well.
        /// </summary>
        [BrowsableAttribute(false)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(2901)]        
        public virtual xcdCurrentOperation CurrentOperation 
        {
            get 
            {
                if (this.ocx == null) 
                {
                    throw new AxHost.InvalidActiveXStateException("CurrentOperation", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.CurrentOperation;
            }
        }

        /// <summary>
        /// Forwarded as an xcdDiskSpanning value with no range check here.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(102)]        
        public virtual xcdDiskSpanning SpanMultipleDisks 
        {
            get 
            {
                if (this.ocx == null) 
                {
                    throw new AxHost.InvalidActiveXStateException("SpanMultipleDisks", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.SpanMultipleDisks;
            }
            set 
            {
                if (this.ocx == null) 
                {
                    throw new AxHost.InvalidActiveXStateException("SpanMultipleDisks", AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.SpanMultipleDisks = value;
            }
        }

        /// <summary>
        /// Forwarded as an xcdExtraHeader value with no range check here.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(401)]        
        public virtual xcdExtraHeader ExtraHeaders 
        {
            get 
            {
                if (this.ocx == null) 
                {
                    throw new AxHost.InvalidActiveXStateException("ExtraHeaders", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.ExtraHeaders;
            }
            set 
            {
                if (this.ocx == null) 
                {
                    throw new AxHost.InvalidActiveXStateException("ExtraHeaders", AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.ExtraHeaders = value;
            }
        }

        /// <summary>
        /// Boolean flag forwarded unchanged in both directions.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(403)]        
        public virtual bool ZipOpenedFiles 
        {
            get 
            {
                if (this.ocx == null) 
                {
                    throw new AxHost.InvalidActiveXStateException("ZipOpenedFiles", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.ZipOpenedFiles;
            }
            set 
            {
                if (this.ocx == null) 
                {
                    throw new AxHost.InvalidActiveXStateException("ZipOpenedFiles", AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.ZipOpenedFiles = value;
            }
        }

        /// <summary>
        /// Boolean flag forwarded unchanged; this wrapper does not change how or on which thread
        /// the event handlers below are invoked.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(404)]        
        public virtual bool BackgroundProcessing 
        {
            get 
            {
                if (this.ocx == null) 
                {
                    throw new AxHost.InvalidActiveXStateException("BackgroundProcessing", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.BackgroundProcessing;
            }
            set 
            {
                if (this.ocx == null) 
                {
                    throw new AxHost.InvalidActiveXStateException("BackgroundProcessing", AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.BackgroundProcessing = value;
            }
        }

        /// <summary>
        /// Path string forwarded unchanged; this begins the run of Sfx-prefixed members, each a
        /// plain pass-through with its own dispatch id.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(501)]        
        public virtual System.String SfxBinaryModule 
        {
            get 
            {
                if (this.ocx == null) 
                {
                    throw new AxHost.InvalidActiveXStateException("SfxBinaryModule", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.SfxBinaryModule;
            }
            set 
            {
                if (this.ocx == null) 
                {
                    throw new AxHost.InvalidActiveXStateException("SfxBinaryModule", AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.SfxBinaryModule = value;
            }
        }

        /// <summary>
        /// String forwarded unchanged in both directions; the getter returns whatever the object
        /// currently holds.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(505)]        
        public virtual System.String SfxDefaultPassword 
        {
            get 
            {
                if (this.ocx == null) 
                {
                    throw new AxHost.InvalidActiveXStateException("SfxDefaultPassword", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.SfxDefaultPassword;
            }
            set 
            {
                if (this.ocx == null) 
                {
                    throw new AxHost.InvalidActiveXStateException("SfxDefaultPassword", AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.SfxDefaultPassword = value;
            }
        }

        /// <summary>
        /// Folder string forwarded unchanged; no path check happens here.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(506)]        
        public virtual System.String SfxDefaultUnzipToFolder 
        {
            get 
            {
                if (this.ocx == null) 
                {
                    throw new AxHost.InvalidActiveXStateException("SfxDefaultUnzipToFolder", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.SfxDefaultUnzipToFolder;
            }
            set 
            {
                if (this.ocx == null) 
                {
                    throw new AxHost.InvalidActiveXStateException("SfxDefaultUnzipToFolder", AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.SfxDefaultUnzipToFolder = value;
            }
        }

        /// <summary>
        /// Forwarded as an xcdSfxExistingFileBehavior value with no range check here.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(507)]        
        public virtual xcdSfxExistingFileBehavior SfxExistingFileBehavior 
        {
            get 
            {
                if (this.ocx == null) 
                {
                    throw new AxHost.InvalidActiveXStateException("SfxExistingFileBehavior", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.SfxExistingFileBehavior;
            }
            set 
            {
                if (this.ocx == null) 
                {
                    throw new AxHost.InvalidActiveXStateException("SfxExistingFileBehavior", AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.SfxExistingFileBehavior = value;
            }
        }

        /// <summary>
        /// File name string forwarded unchanged.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(508)]        
        public virtual System.String SfxReadmeFile 
        {
            get 
            {
                if (this.ocx == null) 
                {
                    throw new AxHost.InvalidActiveXStateException("SfxReadmeFile", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.SfxReadmeFile;
            }
            set 
            {
                if (this.ocx == null) 
                {
                    throw new AxHost.InvalidActiveXStateException("SfxReadmeFile", AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.SfxReadmeFile = value;
            }
        }

        /// <summary>
        /// String forwarded unchanged. SfxAddExecuteAfter below is a separate method on the object
        /// that takes an application and its parameters apart.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(509)]        
        public virtual System.String SfxExecuteAfter 
        {
            get 
            {
                if (this.ocx == null) 
                {
                    throw new AxHost.InvalidActiveXStateException("SfxExecuteAfter", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.SfxExecuteAfter;
            }
            set 
            {
                if (this.ocx == null) 
                {
                    throw new AxHost.InvalidActiveXStateException("SfxExecuteAfter", AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.SfxExecuteAfter = value;
            }
        }

        /// <summary>
        /// Boolean flag forwarded unchanged.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(510)]        
        public virtual bool SfxInstallMode 
        {
            get 
            {
                if (this.ocx == null) 
                {
                    throw new AxHost.InvalidActiveXStateException("SfxInstallMode", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.SfxInstallMode;
            }
            set 
            {
                if (this.ocx == null) 
                {
                    throw new AxHost.InvalidActiveXStateException("SfxInstallMode", AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.SfxInstallMode = value;
            }
        }

        /// <summary>
        /// String forwarded unchanged.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(511)]        
        public virtual System.String SfxProgramGroup 
        {
            get 
            {
                if (this.ocx == null) 
                {
                    throw new AxHost.InvalidActiveXStateException("SfxProgramGroup", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.SfxProgramGroup;
            }
            set 
            {
                if (this.ocx == null) 
                {
                    throw new AxHost.InvalidActiveXStateException("SfxProgramGroup", AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.SfxProgramGroup = value;
            }
        }

        /// <summary>
        /// Whole-string access; SfxAddProgramGroupItem below passes one application and description
        /// per call instead.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(512)]        
        public virtual System.String SfxProgramGroupItems 
        {
            get 
            {
                if (this.ocx == null) 
                {
                    throw new AxHost.InvalidActiveXStateException("SfxProgramGroupItems", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.SfxProgramGroupItems;
            }
            set 
            {
                if (this.ocx == null) 
                {
                    throw new AxHost.InvalidActiveXStateException("SfxProgramGroupItems", AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.SfxProgramGroupItems = value;
            }
        }

        /// <summary>
        /// Whole-string access; SfxAddExtensionToAssociate below passes one extension, application
        /// and description per call.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(513)]        
        public virtual System.String SfxExtensionsToAssociate 
        {
            get 
            {
                if (this.ocx == null) 
                {
                    throw new AxHost.InvalidActiveXStateException("SfxExtensionsToAssociate", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.SfxExtensionsToAssociate;
            }
            set 
            {
                if (this.ocx == null) 
                {
                    throw new AxHost.InvalidActiveXStateException("SfxExtensionsToAssociate", AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.SfxExtensionsToAssociate = value;
            }
        }

        /// <summary>
        /// File name string forwarded unchanged.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(514)]        
        public virtual System.String SfxIconFilename 
        {
            get 
            {
                if (this.ocx == null) 
                {
                    throw new AxHost.InvalidActiveXStateException("SfxIconFilename", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.SfxIconFilename;
            }
            set 
            {
                if (this.ocx == null) 
                {
                    throw new AxHost.InvalidActiveXStateException("SfxIconFilename", AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.SfxIconFilename = value;
            }
        }

        /// <summary>
        /// Hidden from the property grid as well as the designer. SfxAddFileToCopy below is the
        /// per-item method on the object for the same area.
        /// </summary>
        [BrowsableAttribute(false)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(517)]        
        public virtual System.String SfxFilesToCopy 
        {
            get 
            {
                if (this.ocx == null) 
                {
                    throw new AxHost.InvalidActiveXStateException("SfxFilesToCopy", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.SfxFilesToCopy;
            }
            set 
            {
                if (this.ocx == null) 
                {
                    throw new AxHost.InvalidActiveXStateException("SfxFilesToCopy", AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.SfxFilesToCopy = value;
            }
        }

        /// <summary>
        /// Hidden from the property grid; SfxAddFileToRegister below is the per-item method on the
        /// object.
        /// </summary>
        [BrowsableAttribute(false)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(518)]        
        public virtual System.String SfxFilesToRegister 
        {
            get 
            {
                if (this.ocx == null) 
                {
                    throw new AxHost.InvalidActiveXStateException("SfxFilesToRegister", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.SfxFilesToRegister;
            }
            set 
            {
                if (this.ocx == null) 
                {
                    throw new AxHost.InvalidActiveXStateException("SfxFilesToRegister", AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.SfxFilesToRegister = value;
            }
        }

        /// <summary>
        /// Hidden from the property grid; SfxAddRegistryKey below is the per-item method on the
        /// object.
        /// </summary>
        [BrowsableAttribute(false)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(519)]        
        public virtual System.String SfxRegistryKeys 
        {
            get 
            {
                if (this.ocx == null) 
                {
                    throw new AxHost.InvalidActiveXStateException("SfxRegistryKeys", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.SfxRegistryKeys;
            }
            set 
            {
                if (this.ocx == null) 
                {
                    throw new AxHost.InvalidActiveXStateException("SfxRegistryKeys", AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.SfxRegistryKeys = value;
            }
        }

        /// <summary>
        /// Hidden from the property grid, so setting this flag is only possible from code at run
        /// time.
        /// </summary>
        [BrowsableAttribute(false)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(405)]        
        public virtual bool DeleteZippedFiles 
        {
            get 
            {
                if (this.ocx == null) 
                {
                    throw new AxHost.InvalidActiveXStateException("DeleteZippedFiles", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.DeleteZippedFiles;
            }
            set 
            {
                if (this.ocx == null) 
                {
                    throw new AxHost.InvalidActiveXStateException("DeleteZippedFiles", AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.DeleteZippedFiles = value;
            }
        }

        /// <summary>
        /// An int forwarded unchanged and hidden from the property grid; values above 2147483647
        /// cannot be expressed through this type.
        /// </summary>
        [BrowsableAttribute(false)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(105)]        
        public virtual int FirstDiskFreeSpace 
        {
            get 
            {
                if (this.ocx == null) 
                {
                    throw new AxHost.InvalidActiveXStateException("FirstDiskFreeSpace", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.FirstDiskFreeSpace;
            }
            set 
            {
                if (this.ocx == null) 
                {
                    throw new AxHost.InvalidActiveXStateException("FirstDiskFreeSpace", AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.FirstDiskFreeSpace = value;
            }
        }

        /// <summary>
        /// An int forwarded unchanged; the wrapper does not relate it to FirstDiskFreeSpace.
        /// </summary>
        [BrowsableAttribute(false)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(106)]        
        public virtual int MinDiskFreeSpace 
        {
            get 
            {
                if (this.ocx == null) 
                {
                    throw new AxHost.InvalidActiveXStateException("MinDiskFreeSpace", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.MinDiskFreeSpace;
            }
            set 
            {
                if (this.ocx == null) 
                {
                    throw new AxHost.InvalidActiveXStateException("MinDiskFreeSpace", AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.MinDiskFreeSpace = value;
            }
        }

        /// <summary>
        /// Forwarded as an xcdEvents value. The .NET events below are raised through the RaiseOn
        /// methods whenever they are called; this wrapper does no filtering of its own based on
        /// this setting.
        /// </summary>
        [BrowsableAttribute(false)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(312)]        
        public virtual xcdEvents EventsToTrigger 
        {
            get 
            {
                if (this.ocx == null) 
                {
                    throw new AxHost.InvalidActiveXStateException("EventsToTrigger", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.EventsToTrigger;
            }
            set 
            {
                if (this.ocx == null) 
                {
                    throw new AxHost.InvalidActiveXStateException("EventsToTrigger", AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.EventsToTrigger = value;
            }
        }

        /// <summary>
        /// Forwarded as an xcdCompressionMethod value, hidden from the property grid, with no check
        /// against CompressionLevel.
        /// </summary>
        [BrowsableAttribute(false)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(406)]        
        public virtual xcdCompressionMethod CompressionMethod 
        {
            get 
            {
                if (this.ocx == null) 
                {
                    throw new AxHost.InvalidActiveXStateException("CompressionMethod", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.CompressionMethod;
            }
            set 
            {
                if (this.ocx == null) 
                {
                    throw new AxHost.InvalidActiveXStateException("CompressionMethod", AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.CompressionMethod = value;
            }
        }

        /// <summary>
        /// Forwarded unchanged. The class declares both the events with a 64 suffix and those
        /// without and relays whichever are raised; it does not pick a family itself from this
        /// flag.
        /// </summary>
        [BrowsableAttribute(false)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(313)]        
        public virtual bool Use64BitEvents 
        {
            get 
            {
                if (this.ocx == null) 
                {
                    throw new AxHost.InvalidActiveXStateException("Use64BitEvents", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.Use64BitEvents;
            }
            set 
            {
                if (this.ocx == null) 
                {
                    throw new AxHost.InvalidActiveXStateException("Use64BitEvents", AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.Use64BitEvents = value;
            }
        }
        #endregion
        #region ActiveX Control Event declarations

        /// <summary>
        /// Backing delegate for MovingTempFileStatus. It stays null until the first handler is
        /// added and goes back to null when the last one is removed, which is why
        /// RaiseOnMovingTempFileStatus tests it before invoking.
        /// </summary>
        private _IXceedZipEvents_MovingTempFileStatusEventHandler MovingTempFileStatusEvent;

        /// <summary>
        /// Custom accessors instead of a field-like event so that each add and remove goes through
        /// the Synchronized lock below.
        /// </summary>
        public event _IXceedZipEvents_MovingTempFileStatusEventHandler MovingTempFileStatus
        {
            // MethodImplOptions.Synchronized locks on this instance for the length of the
            // accessor, so two threads subscribing at once cannot lose an update to the delegate
            // field. Every add and remove accessor in this class takes that same lock.
            [MethodImpl(MethodImplOptions.Synchronized)]
            add { MovingTempFileStatusEvent += value; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove { MovingTempFileStatusEvent -= value; }
        }

        /// <summary>
        /// Read only by RaiseOnWritingZipContentsStatus. Adding the same handler twice makes it run
        /// twice per raise, and one removal drops only the most recently added copy.
        /// </summary>
        private _IXceedZipEvents_WritingZipContentsStatusEventHandler WritingZipContentsStatusEvent;

        /// <summary>
        /// The accessors touch nothing but the backing field; there is no call into the object, so
        /// subscribing works even while ocx is null.
        /// </summary>
        public event _IXceedZipEvents_WritingZipContentsStatusEventHandler WritingZipContentsStatus
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add { WritingZipContentsStatusEvent += value; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove { WritingZipContentsStatusEvent -= value; }
        }

        /// <summary>
        /// Backing delegate for the 64-bit form of ConvertPreprocessingFile; the two are separate
        /// fields and separate events, so a handler on one is never called for the other.
        /// </summary>
        private _IXceedZipEvents_ConvertPreprocessingFile64EventHandler ConvertPreprocessingFile64Event;

        public event _IXceedZipEvents_ConvertPreprocessingFile64EventHandler ConvertPreprocessingFile64
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add { ConvertPreprocessingFile64Event += value; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove { ConvertPreprocessingFile64Event -= value; }
        }

        /// <summary>
        /// Read by RaiseOnDeletingFile64. Removing a handler that was never added leaves the
        /// delegate unchanged instead of throwing.
        /// </summary>
        private _IXceedZipEvents_DeletingFile64EventHandler DeletingFile64Event;

        public event _IXceedZipEvents_DeletingFile64EventHandler DeletingFile64
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add { DeletingFile64Event += value; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove { DeletingFile64Event -= value; }
        }

        /// <summary>
        /// Backing delegate for ReplacingFile64, kept apart from ReplacingFileEvent further down.
        /// </summary>
        private _IXceedZipEvents_ReplacingFile64EventHandler ReplacingFile64Event;

        public event _IXceedZipEvents_ReplacingFile64EventHandler ReplacingFile64
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add { ReplacingFile64Event += value; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove { ReplacingFile64Event -= value; }
        }

        /// <summary>
        /// Backing delegate for ProcessCompleted64, read by RaiseOnProcessCompleted64.
        /// </summary>
        private _IXceedZipEvents_ProcessCompleted64EventHandler ProcessCompleted64Event;

        /// <summary>
        /// Handlers can be attached before the control is created, because the accessors only
        /// change the field; they run once the sink starts calling RaiseOnProcessCompleted64.
        /// </summary>
        public event _IXceedZipEvents_ProcessCompleted64EventHandler ProcessCompleted64
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add { ProcessCompleted64Event += value; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove { ProcessCompleted64Event -= value; }
        }

        /// <summary>
        /// Backing delegate for GlobalStatus64, separate from GlobalStatusEvent.
        /// </summary>
        private _IXceedZipEvents_GlobalStatus64EventHandler GlobalStatus64Event;

        public event _IXceedZipEvents_GlobalStatus64EventHandler GlobalStatus64
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add { GlobalStatus64Event += value; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove { GlobalStatus64Event -= value; }
        }

        /// <summary>
        /// Backing delegate for FileStatus64, separate from FileStatusEvent.
        /// </summary>
        private _IXceedZipEvents_FileStatus64EventHandler FileStatus64Event;

        public event _IXceedZipEvents_FileStatus64EventHandler FileStatus64
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add { FileStatus64Event += value; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove { FileStatus64Event -= value; }
        }

        /// <summary>
        /// Backing delegate for TestingFile64, read by RaiseOnTestingFile64.
        /// </summary>
        private _IXceedZipEvents_TestingFile64EventHandler TestingFile64Event;

        public event _IXceedZipEvents_TestingFile64EventHandler TestingFile64
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add { TestingFile64Event += value; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove { TestingFile64Event -= value; }
        }

        /// <summary>
        /// Backing delegate for RemovingFile64, read by RaiseOnRemovingFile64.
        /// </summary>
        private _IXceedZipEvents_RemovingFile64EventHandler RemovingFile64Event;

        public event _IXceedZipEvents_RemovingFile64EventHandler RemovingFile64
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add { RemovingFile64Event += value; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove { RemovingFile64Event -= value; }
        }

        /// <summary>
        /// Backing delegate for SkippingFile64, separate from SkippingFileEvent.
        /// </summary>
        private _IXceedZipEvents_SkippingFile64EventHandler SkippingFile64Event;

        public event _IXceedZipEvents_SkippingFile64EventHandler SkippingFile64
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add { SkippingFile64Event += value; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove { SkippingFile64Event -= value; }
        }

        /// <summary>
        /// Backing delegate for UnzipPreprocessingFile64, read by RaiseOnUnzipPreprocessingFile64.
        /// </summary>
        private _IXceedZipEvents_UnzipPreprocessingFile64EventHandler UnzipPreprocessingFile64Event;

        public event _IXceedZipEvents_UnzipPreprocessingFile64EventHandler UnzipPreprocessingFile64
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add { UnzipPreprocessingFile64Event += value; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove { UnzipPreprocessingFile64Event -= value; }
        }

        /// <summary>
        /// Backing delegate for ZipPreprocessingFile64, read by RaiseOnZipPreprocessingFile64.
        /// </summary>
        private _IXceedZipEvents_ZipPreprocessingFile64EventHandler ZipPreprocessingFile64Event;

        public event _IXceedZipEvents_ZipPreprocessingFile64EventHandler ZipPreprocessingFile64
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add { ZipPreprocessingFile64Event += value; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove { ZipPreprocessingFile64Event -= value; }
        }

        /// <summary>
        /// Backing delegate for PreviewingFile64, read by RaiseOnPreviewingFile64.
        /// </summary>
        private _IXceedZipEvents_PreviewingFile64EventHandler PreviewingFile64Event;

        public event _IXceedZipEvents_PreviewingFile64EventHandler PreviewingFile64
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add { PreviewingFile64Event += value; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove { PreviewingFile64Event -= value; }
        }

        /// <summary>
        /// Backing delegate for ListingFile64, the last of the 64-suffixed events in this class.
        /// </summary>
        private _IXceedZipEvents_ListingFile64EventHandler ListingFile64Event;

        public event _IXceedZipEvents_ListingFile64EventHandler ListingFile64
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add { ListingFile64Event += value; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove { ListingFile64Event -= value; }
        }

        /// <summary>
        /// First of the events without a 64 suffix; its field is read by
        /// RaiseOnConvertPreprocessingFile.
        /// </summary>
        private _IXceedZipEvents_ConvertPreprocessingFileEventHandler ConvertPreprocessingFileEvent;

        public event _IXceedZipEvents_ConvertPreprocessingFileEventHandler ConvertPreprocessingFile
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add { ConvertPreprocessingFileEvent += value; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove { ConvertPreprocessingFileEvent -= value; }
        }

        /// <summary>
        /// Backing delegate for DeletingFile, read by RaiseOnDeletingFile.
        /// </summary>
        private _IXceedZipEvents_DeletingFileEventHandler DeletingFileEvent;

        public event _IXceedZipEvents_DeletingFileEventHandler DeletingFile
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add { DeletingFileEvent += value; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove { DeletingFileEvent -= value; }
        }

        /// <summary>
        /// Backing delegate for ZipContentsStatus, read by RaiseOnZipContentsStatus.
        /// </summary>
        private _IXceedZipEvents_ZipContentsStatusEventHandler ZipContentsStatusEvent;

        public event _IXceedZipEvents_ZipContentsStatusEventHandler ZipContentsStatus
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add { ZipContentsStatusEvent += value; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove { ZipContentsStatusEvent -= value; }
        }

        /// <summary>
        /// Backing delegate for ReplacingFile; kept apart from ReplacingFile64Event, so each family
        /// needs its own handlers.
        /// </summary>
        private _IXceedZipEvents_ReplacingFileEventHandler ReplacingFileEvent;

        public event _IXceedZipEvents_ReplacingFileEventHandler ReplacingFile
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add { ReplacingFileEvent += value; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove { ReplacingFileEvent -= value; }
        }

        /// <summary>
        /// Backing delegate for InvalidPassword, read by RaiseOnInvalidPassword.
        /// </summary>
        private _IXceedZipEvents_InvalidPasswordEventHandler InvalidPasswordEvent;

        public event _IXceedZipEvents_InvalidPasswordEventHandler InvalidPassword
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add { InvalidPasswordEvent += value; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove { InvalidPasswordEvent -= value; }
        }

        /// <summary>
        /// Backing delegate for Warning, read by RaiseOnWarning.
        /// </summary>
        private _IXceedZipEvents_WarningEventHandler WarningEvent;

        public event _IXceedZipEvents_WarningEventHandler Warning
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add { WarningEvent += value; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove { WarningEvent -= value; }
        }

        /// <summary>
        /// Backing delegate for UnzippingMemoryFile, read by RaiseOnUnzippingMemoryFile.
        /// </summary>
        private _IXceedZipEvents_UnzippingMemoryFileEventHandler UnzippingMemoryFileEvent;

        public event _IXceedZipEvents_UnzippingMemoryFileEventHandler UnzippingMemoryFile
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add { UnzippingMemoryFileEvent += value; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove { UnzippingMemoryFileEvent -= value; }
        }

        /// <summary>
        /// Backing delegate for ZippingMemoryFile, read by RaiseOnZippingMemoryFile.
        /// </summary>
        private _IXceedZipEvents_ZippingMemoryFileEventHandler ZippingMemoryFileEvent;

        public event _IXceedZipEvents_ZippingMemoryFileEventHandler ZippingMemoryFile
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add { ZippingMemoryFileEvent += value; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove { ZippingMemoryFileEvent -= value; }
        }

        /// <summary>
        /// Backing delegate for QueryMemoryFile, read by RaiseOnQueryMemoryFile.
        /// </summary>
        private _IXceedZipEvents_QueryMemoryFileEventHandler QueryMemoryFileEvent;

        public event _IXceedZipEvents_QueryMemoryFileEventHandler QueryMemoryFile
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add { QueryMemoryFileEvent += value; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove { QueryMemoryFileEvent -= value; }
        }

        /// <summary>
        /// Backing delegate for ZipComment, read by RaiseOnZipComment.
        /// </summary>
        private _IXceedZipEvents_ZipCommentEventHandler ZipCommentEvent;

        public event _IXceedZipEvents_ZipCommentEventHandler ZipComment
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add { ZipCommentEvent += value; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove { ZipCommentEvent -= value; }
        }

        /// <summary>
        /// Backing delegate for ProcessCompleted; kept apart from ProcessCompleted64Event.
        /// </summary>
        private _IXceedZipEvents_ProcessCompletedEventHandler ProcessCompletedEvent;

        public event _IXceedZipEvents_ProcessCompletedEventHandler ProcessCompleted
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add { ProcessCompletedEvent += value; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove { ProcessCompletedEvent -= value; }
        }

        /// <summary>
        /// Backing delegate for DiskNotEmpty, read by RaiseOnDiskNotEmpty.
        /// </summary>
        private _IXceedZipEvents_DiskNotEmptyEventHandler DiskNotEmptyEvent;

        public event _IXceedZipEvents_DiskNotEmptyEventHandler DiskNotEmpty
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add { DiskNotEmptyEvent += value; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove { DiskNotEmptyEvent -= value; }
        }

        /// <summary>
        /// Backing delegate for GlobalStatus; kept apart from GlobalStatus64Event.
        /// </summary>
        private _IXceedZipEvents_GlobalStatusEventHandler GlobalStatusEvent;

        public event _IXceedZipEvents_GlobalStatusEventHandler GlobalStatus
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add { GlobalStatusEvent += value; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove { GlobalStatusEvent -= value; }
        }

        /// <summary>
        /// Backing delegate for FileStatus; kept apart from FileStatus64Event.
        /// </summary>
        private _IXceedZipEvents_FileStatusEventHandler FileStatusEvent;

        public event _IXceedZipEvents_FileStatusEventHandler FileStatus
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add { FileStatusEvent += value; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove { FileStatusEvent -= value; }
        }

        /// <summary>
        /// Backing delegate for TestingFile, read by RaiseOnTestingFile.
        /// </summary>
        private _IXceedZipEvents_TestingFileEventHandler TestingFileEvent;

        public event _IXceedZipEvents_TestingFileEventHandler TestingFile
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add { TestingFileEvent += value; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove { TestingFileEvent -= value; }
        }

        /// <summary>
        /// Backing delegate for RemovingFile, read by RaiseOnRemovingFile.
        /// </summary>
        private _IXceedZipEvents_RemovingFileEventHandler RemovingFileEvent;

        public event _IXceedZipEvents_RemovingFileEventHandler RemovingFile
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add { RemovingFileEvent += value; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove { RemovingFileEvent -= value; }
        }

        /// <summary>
        /// Backing delegate for SkippingFile, read by RaiseOnSkippingFile.
        /// </summary>
        private _IXceedZipEvents_SkippingFileEventHandler SkippingFileEvent;

        public event _IXceedZipEvents_SkippingFileEventHandler SkippingFile
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add { SkippingFileEvent += value; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove { SkippingFileEvent -= value; }
        }

        /// <summary>
        /// Backing delegate for UnzipPreprocessingFile, read by RaiseOnUnzipPreprocessingFile.
        /// </summary>
        private _IXceedZipEvents_UnzipPreprocessingFileEventHandler UnzipPreprocessingFileEvent;

        public event _IXceedZipEvents_UnzipPreprocessingFileEventHandler UnzipPreprocessingFile
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add { UnzipPreprocessingFileEvent += value; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove { UnzipPreprocessingFileEvent -= value; }
        }

        /// <summary>
        /// Backing delegate for ZipPreprocessingFile, read by RaiseOnZipPreprocessingFile.
        /// </summary>
        private _IXceedZipEvents_ZipPreprocessingFileEventHandler ZipPreprocessingFileEvent;

        public event _IXceedZipEvents_ZipPreprocessingFileEventHandler ZipPreprocessingFile
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add { ZipPreprocessingFileEvent += value; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove { ZipPreprocessingFileEvent -= value; }
        }

        /// <summary>
        /// Backing delegate for InsertDisk, which has no 64-suffixed counterpart in this class.
        /// </summary>
        private _IXceedZipEvents_InsertDiskEventHandler InsertDiskEvent;

        public event _IXceedZipEvents_InsertDiskEventHandler InsertDisk
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add { InsertDiskEvent += value; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove { InsertDiskEvent -= value; }
        }

        /// <summary>
        /// Backing delegate for PreviewingFile, read by RaiseOnPreviewingFile.
        /// </summary>
        private _IXceedZipEvents_PreviewingFileEventHandler PreviewingFileEvent;

        public event _IXceedZipEvents_PreviewingFileEventHandler PreviewingFile
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add { PreviewingFileEvent += value; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove { PreviewingFileEvent -= value; }
        }

        /// <summary>
        /// Backing delegate for ListingFile, the last event in this class, read by
        /// RaiseOnListingFile.
        /// </summary>
        private _IXceedZipEvents_ListingFileEventHandler ListingFileEvent;

        public event _IXceedZipEvents_ListingFileEventHandler ListingFile
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add { ListingFileEvent += value; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove { ListingFileEvent -= value; }
        }
        #endregion

        #region ActiveX Control Method Wrappers
        /// <summary>
        /// Apart from the null guard this wrapper adds no error handling: the xcdError value comes
        /// back exactly as the object returns it, and any exception from the interop call
        /// propagates to the caller, so callers must check both.
        /// </summary>
        public virtual xcdError UpdateZipDate(xcdUpdateZipDateOptions xOptions)
        {
            if (this.ocx == null) 
            {
                throw new AxHost.InvalidActiveXStateException("UpdateZipDate", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return ocx.UpdateZipDate(xOptions);
        }

        /// <summary>
        /// Each of the seven results comes back through a ref object argument as the object sets
        /// it, so the caller unboxes each one after the call. The Low and High arguments are
        /// returned as separate objects and are not combined here.
        /// </summary>
        public virtual xcdError GetZipFileInformation64(ref System.Object vaNbFiles, ref System.Object vaCompressedSizeLow, ref System.Object vaCompressedSizeHigh, ref System.Object vaUncompressedSizeLow, ref System.Object vaUncompressedSizeHigh, ref System.Object vaCompressionRatio, ref System.Object vaIsSpanned)
        {
            if (this.ocx == null) 
            {
                throw new AxHost.InvalidActiveXStateException("GetZipFileInformation64", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return ocx.GetZipFileInformation64(ref vaNbFiles, ref vaCompressedSizeLow, ref vaCompressedSizeHigh, ref vaUncompressedSizeLow, ref vaUncompressedSizeHigh, ref vaCompressionRatio, ref vaIsSpanned);
        }

        /// <summary>
        /// xContents is passed by ref so the object can replace it with a result shaped by xFormat;
        /// whatever the caller passed in may be overwritten.
        /// </summary>
        public virtual xcdError GetZipContentsEx(ref System.Object xContents, xcdContentsFormat xFormat)
        {
            if (this.ocx == null) 
            {
                throw new AxHost.InvalidActiveXStateException("GetZipContentsEx", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return ocx.GetZipContentsEx(ref xContents, xFormat);
        }

        /// <summary>
        /// vaValue is typed as object so any boxed value can be handed across as a COM variant; the
        /// key and value name strings pass through unchanged.
        /// </summary>
        public virtual void SfxAddRegistryKey(System.String sKey, System.String sValueName, System.Object vaValue)
        {
            if (this.ocx == null) 
            {
                throw new AxHost.InvalidActiveXStateException("SfxAddRegistryKey", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            ocx.SfxAddRegistryKey(sKey, sValueName, vaValue);
        }

        /// <summary>
        /// Forwards one file name per call; the accumulated list is readable through
        /// SfxFilesToRegister.
        /// </summary>
        public virtual void SfxAddFileToRegister(System.String sDllServer)
        {
            if (this.ocx == null) 
            {
                throw new AxHost.InvalidActiveXStateException("SfxAddFileToRegister", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            ocx.SfxAddFileToRegister(sDllServer);
        }

        /// <summary>
        /// Forwards a source and destination pair per call; the accumulated result is readable
        /// through SfxFilesToCopy.
        /// </summary>
        public virtual void SfxAddFileToCopy(System.String sSource, System.String sDestination)
        {
            if (this.ocx == null) 
            {
                throw new AxHost.InvalidActiveXStateException("SfxAddFileToCopy", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            ocx.SfxAddFileToCopy(sSource, sDestination);
        }

        /// <summary>
        /// Forwards an application and its parameters as two separate strings, unlike the single
        /// string the SfxExecuteAfter property carries.
        /// </summary>
        public virtual void SfxAddExecuteAfter(System.String sApplication, System.String sParameters)
        {
            if (this.ocx == null) 
            {
                throw new AxHost.InvalidActiveXStateException("SfxAddExecuteAfter", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            ocx.SfxAddExecuteAfter(sApplication, sParameters);
        }

        /// <summary>
        /// Same ref-and-format shape as GetZipContentsEx but bound to a different member of the
        /// object; the two are not interchangeable here.
        /// </summary>
        public virtual xcdError GetZipContents(ref System.Object xContents, xcdContentsFormat xFormat)
        {
            if (this.ocx == null) 
            {
                throw new AxHost.InvalidActiveXStateException("GetZipContents", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return ocx.GetZipContents(ref xContents, xFormat);
        }

        /// <summary>
        /// lValue is a plain int and xType tells the object how to read it; the resulting string is
        /// returned unchanged.
        /// </summary>
        public virtual System.String GetErrorDescription(xcdValueType xType, int lValue)
        {
            if (this.ocx == null) 
            {
                throw new AxHost.InvalidActiveXStateException("GetErrorDescription", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return ocx.GetErrorDescription(xType, lValue);
        }

        /// <summary>
        /// The bool result is the object's own answer; the wrapper does not check the file name or
        /// translate a false result into an exception.
        /// </summary>
        public virtual bool SfxSaveConfig(System.String sConfigFilename)
        {
            if (this.ocx == null) 
            {
                throw new AxHost.InvalidActiveXStateException("SfxSaveConfig", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return ocx.SfxSaveConfig(sConfigFilename);
        }

        /// <summary>
        /// Counterpart of SfxSaveConfig with the same pass-through of the object's bool result.
        /// </summary>
        public virtual bool SfxLoadConfig(System.String sConfigFilename)
        {
            if (this.ocx == null) 
            {
                throw new AxHost.InvalidActiveXStateException("SfxLoadConfig", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return ocx.SfxLoadConfig(sConfigFilename);
        }

        /// <summary>
        /// The string is handed to the object as given and its bool result returned without
        /// interpretation.
        /// </summary>
        public virtual bool License(System.String sLicense)
        {
            if (this.ocx == null) 
            {
                throw new AxHost.InvalidActiveXStateException("License", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return ocx.License(sLicense);
        }

        /// <summary>
        /// Returns the object's xcdError result unchanged; sDestFilename is not checked here.
        /// </summary>
        public virtual xcdError Convert(System.String sDestFilename)
        {
            if (this.ocx == null) 
            {
                throw new AxHost.InvalidActiveXStateException("Convert", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return ocx.Convert(sDestFilename);
        }

        /// <summary>
        /// Takes no arguments; it only forwards, so whatever state it clears lives in the object,
        /// not in this wrapper.
        /// </summary>
        public virtual void SfxClearStrings()
        {
            if (this.ocx == null) 
            {
                throw new AxHost.InvalidActiveXStateException("SfxClearStrings", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            ocx.SfxClearStrings();
        }

        /// <summary>
        /// No-argument pass-through like SfxClearStrings, bound to its own member of the object.
        /// </summary>
        public virtual void SfxClearMessages()
        {
            if (this.ocx == null) 
            {
                throw new AxHost.InvalidActiveXStateException("SfxClearMessages", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            ocx.SfxClearMessages();
        }

        /// <summary>
        /// No-argument pass-through, bound to its own member of the object.
        /// </summary>
        public virtual void SfxClearButtons()
        {
            if (this.ocx == null) 
            {
                throw new AxHost.InvalidActiveXStateException("SfxClearButtons", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            ocx.SfxClearButtons();
        }

        /// <summary>
        /// No-argument pass-through; it is a different member from SfxClearStrings, not a second
        /// name for it.
        /// </summary>
        public virtual void SfxResetStrings()
        {
            if (this.ocx == null) 
            {
                throw new AxHost.InvalidActiveXStateException("SfxResetStrings", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            ocx.SfxResetStrings();
        }

        /// <summary>
        /// No-argument pass-through, separate from SfxClearMessages.
        /// </summary>
        public virtual void SfxResetMessages()
        {
            if (this.ocx == null) 
            {
                throw new AxHost.InvalidActiveXStateException("SfxResetMessages", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            ocx.SfxResetMessages();
        }

        /// <summary>
        /// No-argument pass-through, separate from SfxClearButtons.
        /// </summary>
        public virtual void SfxResetButtons()
        {
            if (this.ocx == null) 
            {
                throw new AxHost.InvalidActiveXStateException("SfxResetButtons", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            ocx.SfxResetButtons();
        }

        /// <summary>
        /// Forwards three strings per call; the accumulated value is readable through
        /// SfxExtensionsToAssociate.
        /// </summary>
        public virtual void SfxAddExtensionToAssociate(System.String sExtension, System.String sApplication, System.String sDescription)
        {
            if (this.ocx == null) 
            {
                throw new AxHost.InvalidActiveXStateException("SfxAddExtensionToAssociate", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            ocx.SfxAddExtensionToAssociate(sExtension, sApplication, sDescription);
        }

        /// <summary>
        /// Forwards two strings per call; the accumulated value is readable through
        /// SfxProgramGroupItems.
        /// </summary>
        public virtual void SfxAddProgramGroupItem(System.String sApplication, System.String sDescription)
        {
            if (this.ocx == null) 
            {
                throw new AxHost.InvalidActiveXStateException("SfxAddProgramGroupItem", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            ocx.SfxAddProgramGroupItem(sApplication, sDescription);
        }

        /// <summary>
        /// Also the target of the AboutBoxDelegate registered in the constructor, so AxHost's
        /// about-box command lands here and throws InvalidActiveXStateException while ocx is null.
        /// </summary>
        public virtual void AboutBox()
        {
            if (this.ocx == null) 
            {
                throw new AxHost.InvalidActiveXStateException("AboutBox", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            ocx.AboutBox();
        }

        /// <summary>
        /// The interop member takes its arguments by ref while this wrapper exposes them as out, so
        /// the values are first set to 0 and false to satisfy C#'s assignment rules for both kinds
        /// of parameter.
        /// </summary>
        public virtual xcdError GetZipFileInformation(out int lNbFiles, out int lCompressedSize, out int lUncompressedSize, out short nCompressionRatio, out bool bSpanned)
        {
            if (this.ocx == null) 
            {
                throw new AxHost.InvalidActiveXStateException("GetZipFileInformation", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // If the object leaves an argument untouched, the caller receives these defaults; for
            // example lNbFiles stays 0 unless the object writes a count into it.
            lNbFiles = 0;
            lCompressedSize = 0;
            lUncompressedSize = 0;
            nCompressionRatio = 0;
            bSpanned = false;
            // If this call throws, the out values never reach the caller, because the exception
            // propagates before the method returns.
            return ocx.GetZipFileInformation(ref lNbFiles, ref lCompressedSize, ref lUncompressedSize, ref nCompressionRatio, ref bSpanned);
        }

        /// <summary>
        /// The Optional attribute marks the flag as omittable for callers; the wrapper forwards
        /// whatever value it receives.
        /// </summary>
        public virtual xcdError TestZipFile([Optional]bool bCheckCompressedData)
        {
            if (this.ocx == null) 
            {
                throw new AxHost.InvalidActiveXStateException("TestZipFile", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return ocx.TestZipFile(bCheckCompressedData);
        }

        /// <summary>
        /// Takes no arguments and returns the object's xcdError result unchanged; what it acts on
        /// comes from the properties set beforehand.
        /// </summary>
        public virtual xcdError RemoveFiles()
        {
            if (this.ocx == null) 
            {
                throw new AxHost.InvalidActiveXStateException("RemoveFiles", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return ocx.RemoveFiles();
        }

        /// <summary>
        /// Takes no arguments and returns the object's xcdError result unchanged; its inputs come
        /// from properties set earlier.
        /// </summary>
        public virtual xcdError Unzip()
        {
            if (this.ocx == null) 
            {
                throw new AxHost.InvalidActiveXStateException("Unzip", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return ocx.Unzip();
        }

        /// <summary>
        /// Takes no arguments and returns the object's xcdError result unchanged; like Unzip it
        /// depends on properties set earlier.
        /// </summary>
        public virtual xcdError Zip()
        {
            if (this.ocx == null) 
            {
                throw new AxHost.InvalidActiveXStateException("Zip", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return ocx.Zip();
        }

        /// <summary>
        /// Returns the object's xcdError result unchanged; any per-file results arrive through the
        /// event handlers, not the return value.
        /// </summary>
        public virtual xcdError ListZipContents()
        {
            if (this.ocx == null) 
            {
                throw new AxHost.InvalidActiveXStateException("ListZipContents", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return ocx.ListZipContents();
        }

        /// <summary>
        /// Optional flag forwarded as received; the xcdError result comes back unchanged.
        /// </summary>
        public virtual xcdError PreviewFiles([Optional]bool bCalcCompSize)
        {
            if (this.ocx == null) 
            {
                throw new AxHost.InvalidActiveXStateException("PreviewFiles", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return ocx.PreviewFiles(bCalcCompSize);
        }

        /// <summary>
        /// One mask per call, forwarded unchanged; the FilesToExclude property gives whole-string
        /// access to the same area.
        /// </summary>
        public virtual void AddFilesToExclude(System.String sFileMask)
        {
            if (this.ocx == null) 
            {
                throw new AxHost.InvalidActiveXStateException("AddFilesToExclude", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            ocx.AddFilesToExclude(sFileMask);
        }

        /// <summary>
        /// One mask per call, forwarded unchanged; the FilesToProcess property gives whole-string
        /// access to the same area.
        /// </summary>
        public virtual void AddFilesToProcess(System.String sFileMask)
        {
            if (this.ocx == null) 
            {
                throw new AxHost.InvalidActiveXStateException("AddFilesToProcess", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            ocx.AddFilesToProcess(sFileMask);
        }

        /// <summary>
        /// The interface exposes SfxStrings as an indexed property, which C# cannot declare by
        /// name, so it is used through this get_ and set_ pair keyed by an xcdSfxStrings value.
        /// </summary>
        public virtual void set_SfxStrings(xcdSfxStrings xIndex, string pVal)
        {
            if (this.ocx == null) 
            {
                throw new AxHost.InvalidActiveXStateException("set_SfxStrings", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            ocx.set_SfxStrings(xIndex, pVal);
        }

        /// <summary>
        /// Read half of the SfxStrings pair; the string is returned unchanged.
        /// </summary>
        public virtual string get_SfxStrings(xcdSfxStrings xIndex)
        {
            if (this.ocx == null) 
            {
                throw new AxHost.InvalidActiveXStateException("get_SfxStrings", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return ocx.get_SfxStrings(xIndex);
        }

        /// <summary>
        /// Write half of the SfxMessages indexed property, keyed by an xcdSfxMessages value.
        /// </summary>
        public virtual void set_SfxMessages(xcdSfxMessages xIndex, string pVal)
        {
            if (this.ocx == null) 
            {
                throw new AxHost.InvalidActiveXStateException("set_SfxMessages", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            ocx.set_SfxMessages(xIndex, pVal);
        }

        /// <summary>
        /// Read half of the SfxMessages pair; the string is returned unchanged.
        /// </summary>
        public virtual string get_SfxMessages(xcdSfxMessages xIndex)
        {
            if (this.ocx == null) 
            {
                throw new AxHost.InvalidActiveXStateException("get_SfxMessages", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return ocx.get_SfxMessages(xIndex);
        }

        /// <summary>
        /// Write half of the SfxButtons indexed property, keyed by an xcdSfxButtons value.
        /// </summary>
        public virtual void set_SfxButtons(xcdSfxButtons xIndex, string pVal)
        {
            if (this.ocx == null) 
            {
                throw new AxHost.InvalidActiveXStateException("set_SfxButtons", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            ocx.set_SfxButtons(xIndex, pVal);
        }

        /// <summary>
        /// Read half of the SfxButtons pair; the string is returned unchanged.
        /// </summary>
        public virtual string get_SfxButtons(xcdSfxButtons xIndex)
        {
            if (this.ocx == null) 
            {
                throw new AxHost.InvalidActiveXStateException("get_SfxButtons", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return ocx.get_SfxButtons(xIndex);
        }
        #endregion

        /// <summary>
        /// Override AxHost calls to start event delivery. If building the multicaster or the cookie
        /// throws, the exception is swallowed: cookie keeps its prior value, no events arrive, but
        /// properties and methods still work through ocx.
        /// </summary>
        protected override void CreateSink()
        {
            // Create the sink
            try 
            {
                //Create an instance of the client sink that handles the events. The client sink
                //is a .NET wrapper around IConnectionPoint.
                this.eventMulticaster = new AxXceedZipEventMulticaster(this);
                //Create a connectionpoint cookie. The ocx object must support the IConnectionPointContainer
                //interface for this operation to complete successfully.  The type is the managed type for
                //the interface that has the events that we are going to be sinking. 
                cookie = new ConnectionPointCookie(this.ocx, eventMulticaster, typeof(_IXceedZipEvents));
            }
            catch (Exception ){} // Catch if object does not expose connection point container interface.
        }
        
        /// <summary>
        /// Reverses CreateSink by disconnecting the cookie. The catch also absorbs the exception
        /// raised when CreateSink never produced a cookie, so teardown does not fail;
        /// eventMulticaster is left as it is.
        /// </summary>
        protected override void DetachSink()
        {
            try 
            {
                cookie.Disconnect();
            }
            catch(Exception ){}
        }
        

        /// <summary>
        /// AxHost calls this once the ActiveX object exists. GetOcx returns it and the cast to
        /// IXceedZip fills ocx; if the cast fails the exception is swallowed and ocx stays null, so
        /// callers later see InvalidActiveXStateException rather than InvalidCastException.
        /// </summary>
        protected override void AttachInterfaces() 
        {
            try 
            {
                this.ocx = (IXceedZip) this.GetOcx();                 
            }
            catch (Exception ){}
        }
        #region Event delegates
        /// <summary>
        /// Internal entry point for raising MovingTempFileStatus. The null test is needed because
        /// invoking a null delegate throws NullReferenceException; handlers then run synchronously
        /// in the order they were added, and an exception from one skips the rest and propagates to
        /// the caller.
        /// </summary>
        internal void RaiseOnMovingTempFileStatus(object sender, _IXceedZipEvents_MovingTempFileStatusEvent e)
        {            
            if(MovingTempFileStatusEvent != null)
            {
                MovingTempFileStatusEvent(sender, e);
            }
        }
        /// <summary>
        /// sender and e are passed through unchanged, so handlers see whatever sender the caller
        /// supplied, not necessarily this control.
        /// </summary>
        internal void RaiseOnWritingZipContentsStatus(object sender, _IXceedZipEvents_WritingZipContentsStatusEvent e)
        {            
            if(WritingZipContentsStatusEvent != null)
            {
                WritingZipContentsStatusEvent(sender, e);
            }
        }
        /// <summary>
        /// Same check-then-invoke pattern; with no handlers attached the call does nothing.
        /// </summary>
        internal void RaiseOnConvertPreprocessingFile64(object sender, _IXceedZipEvents_ConvertPreprocessingFile64Event e)
        {            
            if(ConvertPreprocessingFile64Event != null)
            {
                ConvertPreprocessingFile64Event(sender, e);
            }
        }
        /// <summary>
        /// Relays DeletingFile64 to its handlers synchronously, so the caller waits until every
        /// handler has returned.
        /// </summary>
        internal void RaiseOnDeletingFile64(object sender, _IXceedZipEvents_DeletingFile64Event e)
        {            
            if(DeletingFile64Event != null)
            {
                DeletingFile64Event(sender, e);
            }
        }
        /// <summary>
        /// Relays ReplacingFile64; a handler that throws stops later handlers and the exception
        /// reaches the caller.
        /// </summary>
        internal void RaiseOnReplacingFile64(object sender, _IXceedZipEvents_ReplacingFile64Event e)
        {            
            if(ReplacingFile64Event != null)
            {
                ReplacingFile64Event(sender, e);
            }
        }
        /// <summary>
        /// Relays ProcessCompleted64; nothing here records that it fired, so callers who need that
        /// must keep their own state.
        /// </summary>
        internal void RaiseOnProcessCompleted64(object sender, _IXceedZipEvents_ProcessCompleted64Event e)
        {            
            if(ProcessCompleted64Event != null)
            {
                ProcessCompleted64Event(sender, e);
            }
        }
        /// <summary>
        /// Relays GlobalStatus64 with the same null test; this method never calls into the object.
        /// </summary>
        internal void RaiseOnGlobalStatus64(object sender, _IXceedZipEvents_GlobalStatus64Event e)
        {            
            if(GlobalStatus64Event != null)
            {
                GlobalStatus64Event(sender, e);
            }
        }
        /// <summary>
        /// Relays FileStatus64 unchanged to the handlers in subscription order.
        /// </summary>
        internal void RaiseOnFileStatus64(object sender, _IXceedZipEvents_FileStatus64Event e)
        {            
            if(FileStatus64Event != null)
            {
                FileStatus64Event(sender, e);
            }
        }
        /// <summary>
        /// Relays TestingFile64; with no subscribers it returns at once.
        /// </summary>
        internal void RaiseOnTestingFile64(object sender, _IXceedZipEvents_TestingFile64Event e)
        {            
            if(TestingFile64Event != null)
            {
                TestingFile64Event(sender, e);
            }
        }
        /// <summary>
        /// Relays RemovingFile64 with the same pattern.
        /// </summary>
        internal void RaiseOnRemovingFile64(object sender, _IXceedZipEvents_RemovingFile64Event e)
        {            
            if(RemovingFile64Event != null)
            {
                RemovingFile64Event(sender, e);
            }
        }
        /// <summary>
        /// Relays SkippingFile64 with the same pattern.
        /// </summary>
        internal void RaiseOnSkippingFile64(object sender, _IXceedZipEvents_SkippingFile64Event e)
        {            
            if(SkippingFile64Event != null)
            {
                SkippingFile64Event(sender, e);
            }
        }
        /// <summary>
        /// Relays UnzipPreprocessingFile64 with the same pattern.
        /// </summary>
        internal void RaiseOnUnzipPreprocessingFile64(object sender, _IXceedZipEvents_UnzipPreprocessingFile64Event e)
        {            
            if(UnzipPreprocessingFile64Event != null)
            {
                UnzipPreprocessingFile64Event(sender, e);
            }
        }
        /// <summary>
        /// Relays ZipPreprocessingFile64 with the same pattern.
        /// </summary>
        internal void RaiseOnZipPreprocessingFile64(object sender, _IXceedZipEvents_ZipPreprocessingFile64Event e)
        {            
            if(ZipPreprocessingFile64Event != null)
            {
                ZipPreprocessingFile64Event(sender, e);
            }
        }

        /// <summary>
        /// Relays PreviewingFile64 with the same pattern.
        /// </summary>
        internal void RaiseOnPreviewingFile64(object sender, _IXceedZipEvents_PreviewingFile64Event e)
        {            
            if(PreviewingFile64Event != null)
            {
                PreviewingFile64Event(sender, e);
            }
        }
        /// <summary>
        /// Relays ListingFile64, the last of the 64-suffixed relays.
        /// </summary>
        internal void RaiseOnListingFile64(object sender, _IXceedZipEvents_ListingFile64Event e)
        {            
            if(ListingFile64Event != null)
            {
                ListingFile64Event(sender, e);
            }
        }
        /// <summary>
        /// First relay for the events without a 64 suffix; it reads only its own field, so handlers
        /// on ConvertPreprocessingFile64 are not invoked here.
        /// </summary>
        internal void RaiseOnConvertPreprocessingFile(object sender, _IXceedZipEvents_ConvertPreprocessingFileEvent e)
        {            
            if(ConvertPreprocessingFileEvent != null)
            {
                ConvertPreprocessingFileEvent(sender, e);
            }
        }
        /// <summary>
        /// Relays DeletingFile; handlers on DeletingFile64 are not invoked here.
        /// </summary>
        internal void RaiseOnDeletingFile(object sender, _IXceedZipEvents_DeletingFileEvent e)
        {            
            if(DeletingFileEvent != null)
            {
                DeletingFileEvent(sender, e);
            }
        }
        /// <summary>
        /// Relays ZipContentsStatus with the same null test.
        /// </summary>
        internal void RaiseOnZipContentsStatus(object sender, _IXceedZipEvents_ZipContentsStatusEvent e)
        {            
            if(ZipContentsStatusEvent != null)
            {
                ZipContentsStatusEvent(sender, e);
            }
        }
        /// <summary>
        /// Relays ReplacingFile; it reads only its own field, separate from ReplacingFile64Event.
        /// </summary>
        internal void RaiseOnReplacingFile(object sender, _IXceedZipEvents_ReplacingFileEvent e)
        {            
            if(ReplacingFileEvent != null)
            {
                ReplacingFileEvent(sender, e);
            }
        }
        /// <summary>
        /// Relays InvalidPassword synchronously, so the caller continues only after every handler
        /// has returned.
        /// </summary>
        internal void RaiseOnInvalidPassword(object sender, _IXceedZipEvents_InvalidPasswordEvent e)
        {            
            if(InvalidPasswordEvent != null)
            {
                InvalidPasswordEvent(sender, e);
            }
        }
        /// <summary>
        /// Relays Warning; an exception from a handler propagates to whoever called this method.
        /// </summary>
        internal void RaiseOnWarning(object sender, _IXceedZipEvents_WarningEvent e)
        {            
            if(WarningEvent != null)
            {
                WarningEvent(sender, e);
            }
        }
        /// <summary>
        /// Relays UnzippingMemoryFile with the same pattern.
        /// </summary>
        internal void RaiseOnUnzippingMemoryFile(object sender, _IXceedZipEvents_UnzippingMemoryFileEvent e)
        {            
            if(UnzippingMemoryFileEvent != null)
            {
                UnzippingMemoryFileEvent(sender, e);
            }
        }
        /// <summary>
        /// Relays ZippingMemoryFile with the same pattern.
        /// </summary>
        internal void RaiseOnZippingMemoryFile(object sender, _IXceedZipEvents_ZippingMemoryFileEvent e)
        {            
            if(ZippingMemoryFileEvent != null)
            {
                ZippingMemoryFileEvent(sender, e);
            }
        }
        /// <summary>
        /// Relays QueryMemoryFile with the same pattern.
        /// </summary>
        internal void RaiseOnQueryMemoryFile(object sender, _IXceedZipEvents_QueryMemoryFileEvent e)
        {            
            if(QueryMemoryFileEvent != null)
            {
                QueryMemoryFileEvent(sender, e);
            }
        }
        /// <summary>
        /// Relays ZipComment with the same pattern.
        /// </summary>
        internal void RaiseOnZipComment(object sender, _IXceedZipEvents_ZipCommentEvent e)
        {            
            if(ZipCommentEvent != null)
            {
                ZipCommentEvent(sender, e);
            }
        }
        /// <summary>
        /// Relays ProcessCompleted; handlers on ProcessCompleted64 are not invoked here.
        /// </summary>
        internal void RaiseOnProcessCompleted(object sender, _IXceedZipEvents_ProcessCompletedEvent e)
        {            
            if(ProcessCompletedEvent != null)
            {
                ProcessCompletedEvent(sender, e);
            }
        }
        /// <summary>
        /// Relays DiskNotEmpty with the same pattern.
        /// </summary>
        internal void RaiseOnDiskNotEmpty(object sender, _IXceedZipEvents_DiskNotEmptyEvent e)
        {            
            if(DiskNotEmptyEvent != null)
            {
                DiskNotEmptyEvent(sender, e);
            }
        }
        /// <summary>
        /// Relays GlobalStatus; handlers on GlobalStatus64 are not invoked here.
        /// </summary>
        internal void RaiseOnGlobalStatus(object sender, _IXceedZipEvents_GlobalStatusEvent e)
        {            
            if(GlobalStatusEvent != null)
            {
                GlobalStatusEvent(sender, e);
            }
        }
        /// <summary>
        /// Relays FileStatus; handlers on FileStatus64 are not invoked here.
        /// </summary>
        internal void RaiseOnFileStatus(object sender, _IXceedZipEvents_FileStatusEvent e)
        {            
            if(FileStatusEvent != null)
            {
                FileStatusEvent(sender, e);
            }
        }
        /// <summary>
        /// Relays TestingFile with the same pattern.
        /// </summary>
        internal void RaiseOnTestingFile(object sender, _IXceedZipEvents_TestingFileEvent e)
        {            
            if(TestingFileEvent != null)
            {
                TestingFileEvent(sender, e);
            }
        }
        /// <summary>
        /// Relays RemovingFile with the same pattern.
        /// </summary>
        internal void RaiseOnRemovingFile(object sender, _IXceedZipEvents_RemovingFileEvent e)
        {            
            if(RemovingFileEvent != null)
            {
                RemovingFileEvent(sender, e);
            }
        }
        /// <summary>
        /// Relays SkippingFile with the same pattern.
        /// </summary>
        internal void RaiseOnSkippingFile(object sender, _IXceedZipEvents_SkippingFileEvent e)
        {            
            if(SkippingFileEvent != null)
            {
                SkippingFileEvent(sender, e);
            }
        }
        /// <summary>
        /// Relays UnzipPreprocessingFile with the same pattern.
        /// </summary>
        internal void RaiseOnUnzipPreprocessingFile(object sender, _IXceedZipEvents_UnzipPreprocessingFileEvent e)
        {            
            if(UnzipPreprocessingFileEvent != null)
            {
                UnzipPreprocessingFileEvent(sender, e);
            }
        }
        /// <summary>
        /// Relays ZipPreprocessingFile with the same pattern.
        /// </summary>
        internal void RaiseOnZipPreprocessingFile(object sender, _IXceedZipEvents_ZipPreprocessingFileEvent e)
        {            
            if(ZipPreprocessingFileEvent != null)
            {
                ZipPreprocessingFileEvent(sender, e);
            }
        }
        /// <summary>
        /// Relays InsertDisk, which has no 64-suffixed variant, with the same null test.
        /// </summary>
        internal void RaiseOnInsertDisk(object sender, _IXceedZipEvents_InsertDiskEvent e)
        {            
            if(InsertDiskEvent != null)
            {
                InsertDiskEvent(sender, e);
            }
        }

        /// <summary>
        /// Relays PreviewingFile; handlers on PreviewingFile64 are not invoked here.
        /// </summary>
        internal void RaiseOnPreviewingFile(object sender, _IXceedZipEvents_PreviewingFileEvent e)
        {            
            if(PreviewingFileEvent != null)
            {
                PreviewingFileEvent(sender, e);
            }
        }
        /// <summary>
        /// Relays ListingFile, the last relay in the class; handlers on ListingFile64 are not
        /// invoked here.
        /// </summary>
        internal void RaiseOnListingFile(object sender, _IXceedZipEvents_ListingFileEvent e)
        {            
            if(ListingFileEvent != null)
            {
                ListingFileEvent(sender, e);
            }
        }
        #endregion
    }
}
