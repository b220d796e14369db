/*
 * Wraps a COM ActiveX control, named by one class ID, as a Windows Forms control hosted through
 * AxHost. Every property and method first checks that the typed interface in ocx has been
 * obtained. If it has not, the member throws InvalidActiveXStateException; otherwise it forwards
 * the call, arguments and result unchanged to that interface. AxHost calls AttachInterfaces to
 * fill ocx, and CreateSink to connect an event multicaster to the control's event interface
 * through a connection-point cookie, which DetachSink later disconnects. The Raise methods pass
 * those notifications on to the public .NET events declared here, with sender and arguments
 * unchanged.
 */
using System;
using System.Runtime.InteropServices;
using System.ComponentModel;
using System.Drawing.Design;
using System.Windows.Forms;
namespace AxObreRa
{
	/// <summary>
	/// DefaultEvent makes ProcessStarted the event the Forms designer offers first for this
	/// control. The Clsid attribute carries the same class ID that the constructor passes to
	/// AxHost.
	/// </summary>
	[DefaultEvent("ProcessStarted")]
	[ClsidAttribute("{9d6efb87-5e95-11d2-bb0c-444553540000}")]
	[DesignTimeVisible(true)]
	public class AxZalraLin : AxHost
	{
		/// <summary>
		/// Typed interface to the live control. AttachInterfaces sets it, and it stays null until
		/// then, or for good if the cast there fails. That is why every member below checks it
		/// before any call.
		/// </summary>
		private ObreRa._DZalraLin ocx = null;
		/// <summary>
		/// Sink object for the control's outgoing calls. CreateSink creates it and hands it this
		/// wrapper; it stays null until CreateSink runs.
		/// </summary>
		private AxZalraLinEventMulticaster eventMulticaster = null;
		/// <summary>
		/// Connection-point link between the control and eventMulticaster. CreateSink assigns it,
		/// and DetachSink uses it to disconnect. It is unset if CreateSink failed before assigning
		/// it.
		/// </summary>
		private AxHost.ConnectionPointCookie cookie;
		/// <summary>
		/// AxHost uses this class ID string to create the COM object. It is the same ID as the
		/// Clsid attribute, written without braces.
		/// </summary>
		public AxZalraLin() : base("9d6efb87-5e95-11d2-bb0c-444553540000")
		{
			// Registers AboutBox with AxHost so the host's about-box request reaches the control.
			// AboutBox itself still throws while ocx is null.
			SetAboutBoxDelegate(new AboutBoxDelegate(AboutBox));
		}
		/// <summary>
		/// Events whose arguments carry no data use System.EventHandler. The others use the interop
		/// argument types of the matching _DZalraLinEvents members.
		/// </summary>
		public event System.EventHandler ProcessStarted;
		/// <summary>
		/// Carries no data, so it uses the plain EventHandler type. Only RaiseOnProcessEnded fires
		/// it.
		/// </summary>
		public event System.EventHandler ProcessEnded;
		/// <summary>
		/// Uses the interop delegate type, so handlers receive the _DZalraLinEvents_OnErrorEvent
		/// object exactly as RaiseOnOnError gets it.
		/// </summary>
		public event _DZalraLinEvents_OnErrorEventHandler OnError;
		public event _DZalraLinEvents_FileCompressedEventHandler FileCompressed;
		public event _DZalraLinEvents_FileStartedCompressingEventHandler FileStartedCompressing;
		public event _DZalraLinEvents_FilePartCompressedEventHandler FilePartCompressed;
		public event _DZalraLinEvents_FileStartedDecompressingEventHandler FileStartedDecompressing;
		public event _DZalraLinEvents_FileDecompressedEventHandler FileDecompressed;
		public event _DZalraLinEvents_FilePartDecompressedEventHandler FilePartDecompressed;
		public event _DZalraLinEvents_FileInfoEventHandler FileInfo;
		public event _DZalraLinEvents_TotalProcessingFileSizeEventHandler TotalProcessingFileSize;
		public event _DZalraLinEvents_ProcessMessagesEventHandler ProcessMessages;
		public event _DZalraLinEvents_StatisticsEventHandler Statistics;
		public event _DZalraLinEvents_OnMultiDiskMessageEventHandler OnMultiDiskMessage;
		/// <summary>
		/// Like ProcessStarted and ProcessEnded, this event and MultiDiskProcessEnded use
		/// EventHandler because their Raise methods take System.EventArgs.
		/// </summary>
		public event System.EventHandler MultiDiskProcessStarted;
		public event System.EventHandler MultiDiskProcessEnded;
		public event _DZalraLinEvents_MultiDiskActionEventHandler MultiDiskAction;

		/// <summary>
		/// Hidden stops the Forms designer from writing this property into generated code, so it
		/// has to be set at run time once ocx exists; the same attribute has that effect on every
		/// property below. DispId 1032 is the dispatch ID under which COM knows this member.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(1032)]
		public virtual bool RestoreVolumeLabel
		{
			get
			{
				// Fails before touching a null interface. PropertyGet in the exception records
				// that a read was attempted while the control was not attached.
				if (ocx == null)
					throw new AxHost.InvalidActiveXStateException("RestoreVolumeLabel", AxHost.ActiveXInvokeKind.PropertyGet);

				// Reads from the control on every get. This wrapper caches nothing, so each access
				// is a call into the control.
				return ocx.RestoreVolumeLabel;
			}
			set
			{
				// Uses PropertySet in the exception so a failed write can be told apart from a
				// failed read of the same property.
				if (ocx == null)
					throw new AxHost.InvalidActiveXStateException("RestoreVolumeLabel", AxHost.ActiveXInvokeKind.PropertySet);

				// Assigned straight to the control. This wrapper adds no validation and no change
				// notification.
				ocx.RestoreVolumeLabel = value;
			}
		}

		/// <summary>
		/// Follows the same pattern as RestoreVolumeLabel: a bool passed through unchanged in both
		/// directions. DispIds in this class do not follow declaration order, so match each one by
		/// its attribute, not by position.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(1031)]
		public virtual bool MultiDiskEraseDisks
		{
			get
			{
				if (ocx == null)
					throw new AxHost.InvalidActiveXStateException("MultiDiskEraseDisks", AxHost.ActiveXInvokeKind.PropertyGet);

				return ocx.MultiDiskEraseDisks;
			}
			set
			{
				if (ocx == null)
					throw new AxHost.InvalidActiveXStateException("MultiDiskEraseDisks", AxHost.ActiveXInvokeKind.PropertySet);

				ocx.MultiDiskEraseDisks = value;
			}
		}

		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(1030)]
		public virtual bool ConvertSpacesToUnderscores
		{
			get
			{
				if (ocx == null)
					throw new AxHost.InvalidActiveXStateException("ConvertSpacesToUnderscores", AxHost.ActiveXInvokeKind.PropertyGet);

				return ocx.ConvertSpacesToUnderscores;
			}
			set
			{
				if (ocx == null)
					throw new AxHost.InvalidActiveXStateException("ConvertSpacesToUnderscores", AxHost.ActiveXInvokeKind.PropertySet);

				ocx.ConvertSpacesToUnderscores = value;
			}
		}

		/// <summary>
		/// Typed as a string, not a DateTime. This wrapper does not parse it or check its format,
		/// so any text set here reaches the control unchanged.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(1028)]
		public virtual string SkipFilesBeforeDate
		{
			get
			{
				if (ocx == null)
					throw new AxHost.InvalidActiveXStateException("SkipFilesBeforeDate", AxHost.ActiveXInvokeKind.PropertyGet);

				return ocx.SkipFilesBeforeDate;
			}
			set
			{
				if (ocx == null)
					throw new AxHost.InvalidActiveXStateException("SkipFilesBeforeDate", AxHost.ActiveXInvokeKind.PropertySet);

				ocx.SkipFilesBeforeDate = value;
			}
		}

		/// <summary>
		/// Also a raw string. Nothing here checks it against SkipFilesBeforeDate or requires either
		/// one to be set.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(1029)]
		public virtual string SkipFilesAfterDate
		{
			get
			{
				if (ocx == null)
					throw new AxHost.InvalidActiveXStateException("SkipFilesAfterDate", AxHost.ActiveXInvokeKind.PropertyGet);

				return ocx.SkipFilesAfterDate;
			}
			set
			{
				if (ocx == null)
					throw new AxHost.InvalidActiveXStateException("SkipFilesAfterDate", AxHost.ActiveXInvokeKind.PropertySet);

				ocx.SkipFilesAfterDate = value;
			}
		}

		/// <summary>
		/// Forwarded on its own, separately from ConvertCRLFtoLF. This wrapper does not stop both
		/// from being true at once, so what that combination does is decided by the control.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(1026)]
		public virtual bool ConvertLFtoCRLF
		{
			get
			{
				if (ocx == null)
					throw new AxHost.InvalidActiveXStateException("ConvertLFtoCRLF", AxHost.ActiveXInvokeKind.PropertyGet);

				return ocx.ConvertLFtoCRLF;
			}
			set
			{
				if (ocx == null)
					throw new AxHost.InvalidActiveXStateException("ConvertLFtoCRLF", AxHost.ActiveXInvokeKind.PropertySet);

				ocx.ConvertLFtoCRLF = value;
			}
		}

		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(1027)]
		public virtual bool ConvertCRLFtoLF
		{
			get
			{
				if (ocx == null)
					throw new AxHost.InvalidActiveXStateException("ConvertCRLFtoLF", AxHost.ActiveXInvokeKind.PropertyGet);

				return ocx.ConvertCRLFtoLF;
			}
			set
			{
				if (ocx == null)
					throw new AxHost.InvalidActiveXStateException("ConvertCRLFtoLF", AxHost.ActiveXInvokeKind.PropertySet);

				ocx.ConvertCRLFtoLF = value;
			}
		}

		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(1000)]
		public virtual bool Overwrite
		{
			get
			{
				if (ocx == null)
					throw new AxHost.InvalidActiveXStateException("Overwrite", AxHost.ActiveXInvokeKind.PropertyGet);

				return ocx.Overwrite;
			}
			set
			{
				if (ocx == null)
					throw new AxHost.InvalidActiveXStateException("Overwrite", AxHost.ActiveXInvokeKind.PropertySet);

				ocx.Overwrite = value;
			}
		}

		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(1001)]
		public virtual bool IncludeDirectoryEntries
		{
			get
			{
				if (ocx == null)
					throw new AxHost.InvalidActiveXStateException("IncludeDirectoryEntries", AxHost.ActiveXInvokeKind.PropertyGet);

				return ocx.IncludeDirectoryEntries;
			}
			set
			{
				if (ocx == null)
					throw new AxHost.InvalidActiveXStateException("IncludeDirectoryEntries", AxHost.ActiveXInvokeKind.PropertySet);

				ocx.IncludeDirectoryEntries = value;
			}
		}

		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(1002)]
		public virtual bool IncludeHiddenFiles
		{
			get
			{
				if (ocx == null)
					throw new AxHost.InvalidActiveXStateException("IncludeHiddenFiles", AxHost.ActiveXInvokeKind.PropertyGet);

				return ocx.IncludeHiddenFiles;
			}
			set
			{
				if (ocx == null)
					throw new AxHost.InvalidActiveXStateException("IncludeHiddenFiles", AxHost.ActiveXInvokeKind.PropertySet);

				ocx.IncludeHiddenFiles = value;
			}
		}

		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(1003)]
		public virtual bool IncludeVolumeLabel
		{
			get
			{
				if (ocx == null)
					throw new AxHost.InvalidActiveXStateException("IncludeVolumeLabel", AxHost.ActiveXInvokeKind.PropertyGet);

				return ocx.IncludeVolumeLabel;
			}
			set
			{
				if (ocx == null)
					throw new AxHost.InvalidActiveXStateException("IncludeVolumeLabel", AxHost.ActiveXInvokeKind.PropertySet);

				ocx.IncludeVolumeLabel = value;
			}
		}

		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(1004)]
		public virtual bool RecurseSubDirectories
		{
			get
			{
				if (ocx == null)
					throw new AxHost.InvalidActiveXStateException("RecurseSubDirectories", AxHost.ActiveXInvokeKind.PropertyGet);

				return ocx.RecurseSubDirectories;
			}
			set
			{
				if (ocx == null)
					throw new AxHost.InvalidActiveXStateException("RecurseSubDirectories", AxHost.ActiveXInvokeKind.PropertySet);

				ocx.RecurseSubDirectories = value;
			}
		}

		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(1005)]
		public virtual bool StorePaths
		{
			get
			{
				if (ocx == null)
					throw new AxHost.InvalidActiveXStateException("StorePaths", AxHost.ActiveXInvokeKind.PropertyGet);

				return ocx.StorePaths;
			}
			set
			{
				if (ocx == null)
					throw new AxHost.InvalidActiveXStateException("StorePaths", AxHost.ActiveXInvokeKind.PropertySet);

				ocx.StorePaths = value;
			}
		}

		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(1006)]
		public virtual bool UsePassword
		{
			get
			{
				if (ocx == null)
					throw new AxHost.InvalidActiveXStateException("UsePassword", AxHost.ActiveXInvokeKind.PropertyGet);

				return ocx.UsePassword;
			}
			set
			{
				if (ocx == null)
					throw new AxHost.InvalidActiveXStateException("UsePassword", AxHost.ActiveXInvokeKind.PropertySet);

				ocx.UsePassword = value;
			}
		}

		/// <summary>
		/// An int passed through with no range check. Any value, negative ones included, reaches
		/// the control unchanged.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(1007)]
		public virtual int CompressionLevel
		{
			get
			{
				if (ocx == null)
					throw new AxHost.InvalidActiveXStateException("CompressionLevel", AxHost.ActiveXInvokeKind.PropertyGet);

				return ocx.CompressionLevel;
			}
			set
			{
				if (ocx == null)
					throw new AxHost.InvalidActiveXStateException("CompressionLevel", AxHost.ActiveXInvokeKind.PropertySet);

				ocx.CompressionLevel = value;
			}
		}

		/// <summary>
		/// Typed as the interop enum saxAction. Any integer cast to that enum type also passes
		/// through here without a check.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(1008)]
		public virtual ObreRa.saxAction Action
		{
			get
			{
				if (ocx == null)
					throw new AxHost.InvalidActiveXStateException("Action", AxHost.ActiveXInvokeKind.PropertyGet);

				return ocx.Action;
			}
			set
			{
				if (ocx == null)
					throw new AxHost.InvalidActiveXStateException("Action", AxHost.ActiveXInvokeKind.PropertySet);

				ocx.Action = value;
			}
		}

		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(1009)]
		public virtual string ExcludeFileMask
		{
			get
			{
				if (ocx == null)
					throw new AxHost.InvalidActiveXStateException("ExcludeFileMask", AxHost.ActiveXInvokeKind.PropertyGet);

				return ocx.ExcludeFileMask;
			}
			set
			{
				if (ocx == null)
					throw new AxHost.InvalidActiveXStateException("ExcludeFileMask", AxHost.ActiveXInvokeKind.PropertySet);

				ocx.ExcludeFileMask = value;
			}
		}

		/// <summary>
		/// A plain string path. This wrapper does not check that the directory exists or normalise
		/// the text before forwarding it.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(1010)]
		public virtual string ExtractDirectory
		{
			get
			{
				if (ocx == null)
					throw new AxHost.InvalidActiveXStateException("ExtractDirectory", AxHost.ActiveXInvokeKind.PropertyGet);

				return ocx.ExtractDirectory;
			}
			set
			{
				if (ocx == null)
					throw new AxHost.InvalidActiveXStateException("ExtractDirectory", AxHost.ActiveXInvokeKind.PropertySet);

				ocx.ExtractDirectory = value;
			}
		}

		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(1011)]
		public virtual string IncludeFileMask
		{
			get
			{
				if (ocx == null)
					throw new AxHost.InvalidActiveXStateException("IncludeFileMask", AxHost.ActiveXInvokeKind.PropertyGet);

				return ocx.IncludeFileMask;
			}
			set
			{
				if (ocx == null)
					throw new AxHost.InvalidActiveXStateException("IncludeFileMask", AxHost.ActiveXInvokeKind.PropertySet);

				ocx.IncludeFileMask = value;
			}
		}

		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(1012)]
		public virtual string NoCompressSuffixes
		{
			get
			{
				if (ocx == null)
					throw new AxHost.InvalidActiveXStateException("NoCompressSuffixes", AxHost.ActiveXInvokeKind.PropertyGet);

				return ocx.NoCompressSuffixes;
			}
			set
			{
				if (ocx == null)
					throw new AxHost.InvalidActiveXStateException("NoCompressSuffixes", AxHost.ActiveXInvokeKind.PropertySet);

				ocx.NoCompressSuffixes = value;
			}
		}

		/// <summary>
		/// Kept and returned only as a .NET string by this wrapper, and every read calls the
		/// control's getter. It is not tied to UsePassword here; each one is forwarded separately.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(1013)]
		public virtual string Password
		{
			get
			{
				if (ocx == null)
					throw new AxHost.InvalidActiveXStateException("Password", AxHost.ActiveXInvokeKind.PropertyGet);

				return ocx.Password;
			}
			set
			{
				if (ocx == null)
					throw new AxHost.InvalidActiveXStateException("Password", AxHost.ActiveXInvokeKind.PropertySet);

				ocx.Password = value;
			}
		}

		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(1014)]
		public virtual string SourceDirectory
		{
			get
			{
				if (ocx == null)
					throw new AxHost.InvalidActiveXStateException("SourceDirectory", AxHost.ActiveXInvokeKind.PropertyGet);

				return ocx.SourceDirectory;
			}
			set
			{
				if (ocx == null)
					throw new AxHost.InvalidActiveXStateException("SourceDirectory", AxHost.ActiveXInvokeKind.PropertySet);

				ocx.SourceDirectory = value;
			}
		}

		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(1015)]
		public virtual string TemporaryPath
		{
			get
			{
				if (ocx == null)
					throw new AxHost.InvalidActiveXStateException("TemporaryPath", AxHost.ActiveXInvokeKind.PropertyGet);

				return ocx.TemporaryPath;
			}
			set
			{
				if (ocx == null)
					throw new AxHost.InvalidActiveXStateException("TemporaryPath", AxHost.ActiveXInvokeKind.PropertySet);

				ocx.TemporaryPath = value;
			}
		}

		/// <summary>
		/// Forwarded as given. This wrapper does not check that the file exists or that the name
		/// has any particular form.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(1016)]
		public virtual string ZipFileName
		{
			get
			{
				if (ocx == null)
					throw new AxHost.InvalidActiveXStateException("ZipFileName", AxHost.ActiveXInvokeKind.PropertyGet);

				return ocx.ZipFileName;
			}
			set
			{
				if (ocx == null)
					throw new AxHost.InvalidActiveXStateException("ZipFileName", AxHost.ActiveXInvokeKind.PropertySet);

				ocx.ZipFileName = value;
			}
		}

		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(1017)]
		public virtual bool Delphi
		{
			get
			{
				if (ocx == null)
					throw new AxHost.InvalidActiveXStateException("Delphi", AxHost.ActiveXInvokeKind.PropertyGet);

				return ocx.Delphi;
			}
			set
			{
				if (ocx == null)
					throw new AxHost.InvalidActiveXStateException("Delphi", AxHost.ActiveXInvokeKind.PropertySet);

				ocx.Delphi = value;
			}
		}

		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(1018)]
		public virtual bool MultiDiskCreate
		{
			get
			{
				if (ocx == null)
					throw new AxHost.InvalidActiveXStateException("MultiDiskCreate", AxHost.ActiveXInvokeKind.PropertyGet);

				return ocx.MultiDiskCreate;
			}
			set
			{
				if (ocx == null)
					throw new AxHost.InvalidActiveXStateException("MultiDiskCreate", AxHost.ActiveXInvokeKind.PropertySet);

				ocx.MultiDiskCreate = value;
			}
		}

		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(1019)]
		public virtual bool MultiDiskUseDefaultDialogs
		{
			get
			{
				if (ocx == null)
					throw new AxHost.InvalidActiveXStateException("MultiDiskUseDefaultDialogs", AxHost.ActiveXInvokeKind.PropertyGet);

				return ocx.MultiDiskUseDefaultDialogs;
			}
			set
			{
				if (ocx == null)
					throw new AxHost.InvalidActiveXStateException("MultiDiskUseDefaultDialogs", AxHost.ActiveXInvokeKind.PropertySet);

				ocx.MultiDiskUseDefaultDialogs = value;
			}
		}

		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(1020)]
		public virtual string MultiDiskDialogCaption
		{
			get
			{
				if (ocx == null)
					throw new AxHost.InvalidActiveXStateException("MultiDiskDialogCaption", AxHost.ActiveXInvokeKind.PropertyGet);

				return ocx.MultiDiskDialogCaption;
			}
			set
			{
				if (ocx == null)
					throw new AxHost.InvalidActiveXStateException("MultiDiskDialogCaption", AxHost.ActiveXInvokeKind.PropertySet);

				ocx.MultiDiskDialogCaption = value;
			}
		}

		/// <summary>
		/// Int32, so the largest size that can be set through this wrapper is 2,147,483,647. No
		/// unit conversion happens here.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(1021)]
		public virtual int MultiDiskMaxVolumeSize
		{
			get
			{
				if (ocx == null)
					throw new AxHost.InvalidActiveXStateException("MultiDiskMaxVolumeSize", AxHost.ActiveXInvokeKind.PropertyGet);

				return ocx.MultiDiskMaxVolumeSize;
			}
			set
			{
				if (ocx == null)
					throw new AxHost.InvalidActiveXStateException("MultiDiskMaxVolumeSize", AxHost.ActiveXInvokeKind.PropertySet);

				ocx.MultiDiskMaxVolumeSize = value;
			}
		}

		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(1022)]
		public virtual int MultiDiskFreeOnFirstDisk
		{
			get
			{
				if (ocx == null)
					throw new AxHost.InvalidActiveXStateException("MultiDiskFreeOnFirstDisk", AxHost.ActiveXInvokeKind.PropertyGet);

				return ocx.MultiDiskFreeOnFirstDisk;
			}
			set
			{
				if (ocx == null)
					throw new AxHost.InvalidActiveXStateException("MultiDiskFreeOnFirstDisk", AxHost.ActiveXInvokeKind.PropertySet);

				ocx.MultiDiskFreeOnFirstDisk = value;
			}
		}

		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(1023)]
		public virtual int MultiDiskMinimumFreeOnDisk
		{
			get
			{
				if (ocx == null)
					throw new AxHost.InvalidActiveXStateException("MultiDiskMinimumFreeOnDisk", AxHost.ActiveXInvokeKind.PropertyGet);

				return ocx.MultiDiskMinimumFreeOnDisk;
			}
			set
			{
				if (ocx == null)
					throw new AxHost.InvalidActiveXStateException("MultiDiskMinimumFreeOnDisk", AxHost.ActiveXInvokeKind.PropertySet);

				ocx.MultiDiskMinimumFreeOnDisk = value;
			}
		}

		/// <summary>
		/// A string passed through both ways with no check. Reads always come from the control.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(1024)]
		public virtual string SerialNumber
		{
			get
			{
				if (ocx == null)
					throw new AxHost.InvalidActiveXStateException("SerialNumber", AxHost.ActiveXInvokeKind.PropertyGet);

				return ocx.SerialNumber;
			}
			set
			{
				if (ocx == null)
					throw new AxHost.InvalidActiveXStateException("SerialNumber", AxHost.ActiveXInvokeKind.PropertySet);

				ocx.SerialNumber = value;
			}
		}

		/// <summary>
		/// The window handle is an int, as the interop signature declares, and goes to the control
		/// with strTitle. The returned string comes back exactly as the control gives it.
		/// </summary>
		public virtual string BrowseForFolder(int hWindowHandle, string strTitle)
		{
			if (ocx == null)
				throw new AxHost.InvalidActiveXStateException("BrowseForFolder", AxHost.ActiveXInvokeKind.MethodInvoke);
			string ret = ocx.BrowseForFolder(hWindowHandle, strTitle);
			return ret;
		}

		/// <summary>
		/// Returns the control's int result unchanged. This wrapper does not throw on any result
		/// value, so callers must check it themselves.
		/// </summary>
		public virtual int RemoveSFXStubFromZip(string strZipFileName)
		{
			if (ocx == null)
				throw new AxHost.InvalidActiveXStateException("RemoveSFXStubFromZip", AxHost.ActiveXInvokeKind.MethodInvoke);
			int ret = ocx.RemoveSFXStubFromZip(strZipFileName);
			return ret;
		}

		public virtual int CreateSFXFromZip(string strZipFileName)
		{
			if (ocx == null)
				throw new AxHost.InvalidActiveXStateException("CreateSFXFromZip", AxHost.ActiveXInvokeKind.MethodInvoke);
			int ret = ocx.CreateSFXFromZip(strZipFileName);
			return ret;
		}

		/// <summary>
		/// Both strings go to the control in the order given: file name first, then comment. The
		/// int result is not interpreted here.
		/// </summary>
		public virtual int SetArchiveComment(string strZipFileName, string strComment)
		{
			if (ocx == null)
				throw new AxHost.InvalidActiveXStateException("SetArchiveComment", AxHost.ActiveXInvokeKind.MethodInvoke);
			int ret = ocx.SetArchiveComment(strZipFileName, strComment);
			return ret;
		}

		/// <summary>
		/// The comment text comes back exactly as the control returns it. The wrapper does not trim
		/// or convert it.
		/// </summary>
		public virtual string GetArchiveComment(string strZipFileName)
		{
			if (ocx == null)
				throw new AxHost.InvalidActiveXStateException("GetArchiveComment", AxHost.ActiveXInvokeKind.MethodInvoke);
			string ret = ocx.GetArchiveComment(strZipFileName);
			return ret;
		}

		/// <summary>
		/// Passes the input file name first and the output name second. Swapping the arguments at a
		/// call site swaps their roles in the control.
		/// </summary>
		public virtual int CreateZipFromMultiFileArchive(string strInFile, string strOutFile)
		{
			if (ocx == null)
				throw new AxHost.InvalidActiveXStateException("CreateZipFromMultiFileArchive", AxHost.ActiveXInvokeKind.MethodInvoke);
			int ret = ocx.CreateZipFromMultiFileArchive(strInFile, strOutFile);
			return ret;
		}

		public virtual int TestArchive(string strZipFileName)
		{
			if (ocx == null)
				throw new AxHost.InvalidActiveXStateException("TestArchive", AxHost.ActiveXInvokeKind.MethodInvoke);
			int ret = ocx.TestArchive(strZipFileName);
			return ret;
		}

		public virtual int CreateMultiDiskArchiveFromZip(string strInFile, string strOutFile)
		{
			if (ocx == null)
				throw new AxHost.InvalidActiveXStateException("CreateMultiDiskArchiveFromZip", AxHost.ActiveXInvokeKind.MethodInvoke);
			int ret = ocx.CreateMultiDiskArchiveFromZip(strInFile, strOutFile);
			return ret;
		}

		public virtual int TimeStampArchive(string strZipFileName)
		{
			if (ocx == null)
				throw new AxHost.InvalidActiveXStateException("TimeStampArchive", AxHost.ActiveXInvokeKind.MethodInvoke);
			int ret = ocx.TimeStampArchive(strZipFileName);
			return ret;
		}

		/// <summary>
		/// Takes no arguments, so the call itself sends the control nothing. The int result is
		/// returned unchanged.
		/// </summary>
		public virtual int Add()
		{
			if (ocx == null)
				throw new AxHost.InvalidActiveXStateException("Add", AxHost.ActiveXInvokeKind.MethodInvoke);
			int ret = ocx.Add();
			return ret;
		}

		/// <summary>
		/// Takes an int code, the same type that GetLastUnzipError returns, and forwards it. The
		/// description text comes from the control.
		/// </summary>
		public virtual string GetUnzipErrorDescription(int nError)
		{
			if (ocx == null)
				throw new AxHost.InvalidActiveXStateException("GetUnzipErrorDescription", AxHost.ActiveXInvokeKind.MethodInvoke);
			string ret = ocx.GetUnzipErrorDescription(nError);
			return ret;
		}

		public virtual string GetZipErrorDescription(int nError)
		{
			if (ocx == null)
				throw new AxHost.InvalidActiveXStateException("GetZipErrorDescription", AxHost.ActiveXInvokeKind.MethodInvoke);
			string ret = ocx.GetZipErrorDescription(nError);
			return ret;
		}

		/// <summary>
		/// The control supplies the value; this wrapper keeps no error state of its own.
		/// </summary>
		public virtual int GetLastZipError()
		{
			if (ocx == null)
				throw new AxHost.InvalidActiveXStateException("GetLastZipError", AxHost.ActiveXInvokeKind.MethodInvoke);
			int ret = ocx.GetLastZipError();
			return ret;
		}

		public virtual int GetLastUnzipError()
		{
			if (ocx == null)
				throw new AxHost.InvalidActiveXStateException("GetLastUnzipError", AxHost.ActiveXInvokeKind.MethodInvoke);
			int ret = ocx.GetLastUnzipError();
			return ret;
		}

		/// <summary>
		/// A call with no arguments, like Add; the control's int result is passed back as is.
		/// </summary>
		public virtual int Extract()
		{
			if (ocx == null)
				throw new AxHost.InvalidActiveXStateException("Extract", AxHost.ActiveXInvokeKind.MethodInvoke);
			int ret = ocx.Extract();
			return ret;
		}

		/// <summary>
		/// bHarder is forwarded as a bool together with the file name. What it changes is decided
		/// by the control.
		/// </summary>
		public virtual int FixZipFile(string strZipFileName, bool bHarder)
		{
			if (ocx == null)
				throw new AxHost.InvalidActiveXStateException("FixZipFile", AxHost.ActiveXInvokeKind.MethodInvoke);
			int ret = ocx.FixZipFile(strZipFileName, bHarder);
			return ret;
		}

		/// <summary>
		/// Registered as the about-box delegate in the constructor. Like every other member, it
		/// throws InvalidActiveXStateException while ocx is null.
		/// </summary>
		public virtual void AboutBox()
		{
			if (ocx == null)
				throw new AxHost.InvalidActiveXStateException("AboutBox", AxHost.ActiveXInvokeKind.MethodInvoke);
			ocx.AboutBox();
		}

		/// <summary>
		/// AxHost override that builds the event path: first the multicaster, then the cookie
		/// linking it to the control's event interface. Any exception is caught and dropped, so a
		/// failure surfaces no error; it leaves cookie unset and the events unconnected.
		/// </summary>
		protected override void CreateSink()
		{
            try
            {
                // Must be created before the cookie, because the cookie constructor takes it as
                // the sink object.
                this.eventMulticaster = new AxZalraLinEventMulticaster(this);
                // The cookie links the control's _DZalraLinEvents connection point to the
                // multicaster, and it is what DetachSink later disconnects. Until this runs, none
                // of the events on this class are raised.
                this.cookie = new AxHost.ConnectionPointCookie(this.ocx, this.eventMulticaster, typeof(ObreRa._DZalraLinEvents));
            }
		    catch (Exception)
            {
            }
		}

		/// <summary>
		/// Disconnects the cookie made in CreateSink. Any exception from Disconnect, including the
		/// one when cookie was never set, is caught and dropped, so detaching does not throw.
		/// </summary>
		protected override void DetachSink()
		{
            try
            {
                this.cookie.Disconnect();
            }
            catch (Exception)
            {
            }
		}

		/// <summary>
		/// AxHost calls this override once the underlying COM object exists. The cast to _DZalraLin
		/// fills ocx. If GetOcx or the cast throws, the exception is dropped and ocx stays null, so
		/// later member calls throw InvalidActiveXStateException instead.
		/// </summary>
		protected override void AttachInterfaces()
		{
            try
            {
                this.ocx = (ObreRa._DZalraLin)this.GetOcx();
            }
            catch (Exception)
            {
            }
		}

		/// <summary>
		/// Internal, so only code in this assembly can fire the event. The null test skips the call
		/// when no handler is attached, and sender and e go through unchanged.
		/// </summary>
		internal void RaiseOnProcessStarted(object sender, System.EventArgs e)
		{
			if (ProcessStarted != null)
				ProcessStarted(sender, e);
		}

		internal void RaiseOnProcessEnded(object sender, System.EventArgs e)
		{
			if (ProcessEnded != null)
				ProcessEnded(sender, e);
		}

		/// <summary>
		/// Has the same shape as every Raise method: test for subscribers, then invoke them with
		/// the interop argument object exactly as received.
		/// </summary>
		internal void RaiseOnOnError(object sender, _DZalraLinEvents_OnErrorEvent e)
		{
			if (OnError != null)
				OnError(sender, e);
		}

		internal void RaiseOnFileCompressed(object sender, _DZalraLinEvents_FileCompressedEvent e)
		{
			if (FileCompressed != null)
				FileCompressed(sender, e);
		}

		internal void RaiseOnFileStartedCompressing(object sender, _DZalraLinEvents_FileStartedCompressingEvent e)
		{
			if (FileStartedCompressing != null)
				FileStartedCompressing(sender, e);
		}

		internal void RaiseOnFilePartCompressed(object sender, _DZalraLinEvents_FilePartCompressedEvent e)
		{
			if (FilePartCompressed != null)
				FilePartCompressed(sender, e);
		}

		internal void RaiseOnFileStartedDecompressing(object sender, _DZalraLinEvents_FileStartedDecompressingEvent e)
		{
			if (FileStartedDecompressing != null)
				FileStartedDecompressing(sender, e);
		}

		internal void RaiseOnFileDecompressed(object sender, _DZalraLinEvents_FileDecompressedEvent e)
		{
			if (FileDecompressed != null)
				FileDecompressed(sender, e);
		}

		internal void RaiseOnFilePartDecompressed(object sender, _DZalraLinEvents_FilePartDecompressedEvent e)
		{
			if (FilePartDecompressed != null)
				FilePartDecompressed(sender, e);
		}

		/// <summary>
		/// Passes the FileInfo argument object to handlers without copying it or reading it here.
		/// </summary>
		internal void RaiseOnFileInfo(object sender, _DZalraLinEvents_FileInfoEvent e)
		{
			if (FileInfo != null)
				FileInfo(sender, e);
		}

		internal void RaiseOnTotalProcessingFileSize(object sender, _DZalraLinEvents_TotalProcessingFileSizeEvent e)
		{
			if (TotalProcessingFileSize != null)
				TotalProcessingFileSize(sender, e);
		}

		/// <summary>
		/// Does no thread marshalling. Handlers run on whatever thread called this method.
		/// </summary>
		internal void RaiseOnProcessMessages(object sender, _DZalraLinEvents_ProcessMessagesEvent e)
		{
			if (ProcessMessages != null)
				ProcessMessages(sender, e);
		}

		internal void RaiseOnStatistics(object sender, _DZalraLinEvents_StatisticsEvent e)
		{
			if (Statistics != null)
				Statistics(sender, e);
		}

		/// <summary>
		/// Does nothing when no handler is attached; the argument object is then never handed to
		/// any handler.
		/// </summary>
		internal void RaiseOnOnMultiDiskMessage(object sender, _DZalraLinEvents_OnMultiDiskMessageEvent e)
		{
			if (OnMultiDiskMessage != null)
				OnMultiDiskMessage(sender, e);
		}

		internal void RaiseOnMultiDiskProcessStarted(object sender, System.EventArgs e)
		{
			if (MultiDiskProcessStarted != null)
				MultiDiskProcessStarted(sender, e);
		}

		internal void RaiseOnMultiDiskProcessEnded(object sender, System.EventArgs e)
		{
			if (MultiDiskProcessEnded != null)
				MultiDiskProcessEnded(sender, e);
		}

		/// <summary>
		/// An exception thrown by a handler is not caught here. Like in every Raise method, it goes
		/// back to whoever called this method.
		/// </summary>
		internal void RaiseOnMultiDiskAction(object sender, _DZalraLinEvents_MultiDiskActionEvent e)
		{
			if (MultiDiskAction != null)
				MultiDiskAction(sender, e);
		}
	}
}
