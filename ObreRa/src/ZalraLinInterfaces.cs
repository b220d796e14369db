/*
 * Declares the managed view of a COM component: its settings as properties and its notifications
 * as events. ZalraLin is the interface callers program against, and it merges the property
 * interface _DZalraLin with the event interface _DZalraLinEvents_Event. Property calls are matched
 * by dispatch ID, and each ID appears twice, once on _DZalraLin and once on ZalraLinClass, so the
 * two lists must agree. Handlers attached to any event go through _DZalraLinEvents_EventProvider,
 * which the ComEventInterface attribute names as the bridge to the component's outgoing
 * _DZalraLinEvents interface.
 */
using System.Runtime.InteropServices;

namespace ObreRa
{
    /// <summary>
    /// The GUID identifies the COM interface, and CoClass makes `new ZalraLin()` compile to
    /// creating a ZalraLinClass, so callers can use the interface type alone.
    /// </summary>
    [ComImport, Guid("B36A80F3-5D03-465A-BA01-BADD3E541750"), CoClass(typeof(ZalraLinClass))]
    public interface ZalraLin : _DZalraLin, _DZalraLinEvents_Event
    {
    }

    /// <summary>
    /// ComEventInterface pairs this interface with the source interface _DZalraLinEvents and the
    /// provider type that implements it. FHidden hides it in type-library browsers, and
    /// ComVisible(false) keeps it out of any type library exported from this assembly.
    /// </summary>
    [ComVisible(false), TypeLibType(TypeLibTypeFlags.FHidden), ComEventInterface(typeof(_DZalraLinEvents), typeof(_DZalraLinEvents_EventProvider))]
    public interface _DZalraLinEvents_Event
    {
        /// <summary>
        /// Each event here has an explicit implementation in _DZalraLinEvents_EventProvider and an
        /// extern event of the same name and handler type on ZalraLinClass, so adding or renaming
        /// one needs the same change in all three places.
        /// </summary>
        event _DZalraLinEvents_ProcessStartedEventHandler ProcessStarted;
        event _DZalraLinEvents_ProcessEndedEventHandler ProcessEnded;
        event _DZalraLinEvents_OnErrorEventHandler OnError;
        event _DZalraLinEvents_FileCompressedEventHandler FileCompressed;
        event _DZalraLinEvents_FileStartedCompressingEventHandler FileStartedCompressing;
        event _DZalraLinEvents_FilePartCompressedEventHandler FilePartCompressed;
        event _DZalraLinEvents_FileStartedDecompressingEventHandler FileStartedDecompressing;
        event _DZalraLinEvents_FileDecompressedEventHandler FileDecompressed;
        event _DZalraLinEvents_FilePartDecompressedEventHandler FilePartDecompressed;
        event _DZalraLinEvents_FileInfoEventHandler FileInfo;
        event _DZalraLinEvents_TotalProcessingFileSizeEventHandler TotalProcessingFileSize;
        event _DZalraLinEvents_ProcessMessagesEventHandler ProcessMessages;
        event _DZalraLinEvents_StatisticsEventHandler Statistics;
        event _DZalraLinEvents_OnMultiDiskMessageEventHandler OnMultiDiskMessage;
        event _DZalraLinEvents_MultiDiskProcessStartedEventHandler MultiDiskProcessStarted;
        event _DZalraLinEvents_MultiDiskProcessEndedEventHandler MultiDiskProcessEnded;
        event _DZalraLinEvents_MultiDiskActionEventHandler MultiDiskAction;
    }

    internal sealed partial class _DZalraLinEvents_EventProvider
    {
        /// <summary>
        /// Each accessor only forwards to the add_ or remove_ method of the same name on this
        /// class, so that is where handler bookkeeping happens; the explicit interface form makes
        /// these events reachable only through _DZalraLinEvents_Event.
        /// </summary>
        event _DZalraLinEvents_ProcessStartedEventHandler _DZalraLinEvents_Event.ProcessStarted { add { add_ProcessStarted(value); } remove { remove_ProcessStarted(value); } }
        event _DZalraLinEvents_ProcessEndedEventHandler _DZalraLinEvents_Event.ProcessEnded { add { add_ProcessEnded(value); } remove { remove_ProcessEnded(value); } }
        event _DZalraLinEvents_OnErrorEventHandler _DZalraLinEvents_Event.OnError { add { add_OnError(value); } remove { remove_OnError(value); } }
        event _DZalraLinEvents_FileCompressedEventHandler _DZalraLinEvents_Event.FileCompressed { add { add_FileCompressed(value); } remove { remove_FileCompressed(value); } }
        event _DZalraLinEvents_FileStartedCompressingEventHandler _DZalraLinEvents_Event.FileStartedCompressing { add { add_FileStartedCompressing(value); } remove { remove_FileStartedCompressing(value); } }
        event _DZalraLinEvents_FilePartCompressedEventHandler _DZalraLinEvents_Event.FilePartCompressed { add { add_FilePartCompressed(value); } remove { remove_FilePartCompressed(value); } }
        event _DZalraLinEvents_FileStartedDecompressingEventHandler _DZalraLinEvents_Event.FileStartedDecompressing { add { add_FileStartedDecompressing(value); } remove { remove_FileStartedDecompressing(value); } }
        event _DZalraLinEvents_FileDecompressedEventHandler _DZalraLinEvents_Event.FileDecompressed { add { add_FileDecompressed(value); } remove { remove_FileDecompressed(value); } }
        event _DZalraLinEvents_FilePartDecompressedEventHandler _DZalraLinEvents_Event.FilePartDecompressed { add { add_FilePartDecompressed(value); } remove { remove_FilePartDecompressed(value); } }
        event _DZalraLinEvents_FileInfoEventHandler _DZalraLinEvents_Event.FileInfo { add { add_FileInfo(value); } remove { remove_FileInfo(value); } }
        event _DZalraLinEvents_TotalProcessingFileSizeEventHandler _DZalraLinEvents_Event.TotalProcessingFileSize { add { add_TotalProcessingFileSize(value); } remove { remove_TotalProcessingFileSize(value); } }
        event _DZalraLinEvents_ProcessMessagesEventHandler _DZalraLinEvents_Event.ProcessMessages { add { add_ProcessMessages(value); } remove { remove_ProcessMessages(value); } }
        event _DZalraLinEvents_StatisticsEventHandler _DZalraLinEvents_Event.Statistics { add { add_Statistics(value); } remove { remove_Statistics(value); } }
        event _DZalraLinEvents_OnMultiDiskMessageEventHandler _DZalraLinEvents_Event.OnMultiDiskMessage { add { add_OnMultiDiskMessage(value); } remove { remove_OnMultiDiskMessage(value); } }
        event _DZalraLinEvents_MultiDiskProcessStartedEventHandler _DZalraLinEvents_Event.MultiDiskProcessStarted { add { add_MultiDiskProcessStarted(value); } remove { remove_MultiDiskProcessStarted(value); } }
        event _DZalraLinEvents_MultiDiskProcessEndedEventHandler _DZalraLinEvents_Event.MultiDiskProcessEnded { add { add_MultiDiskProcessEnded(value); } remove { remove_MultiDiskProcessEnded(value); } }
        event _DZalraLinEvents_MultiDiskActionEventHandler _DZalraLinEvents_Event.MultiDiskAction { add { add_MultiDiskAction(value); } remove { remove_MultiDiskAction(value); } }
    }

    public partial interface _DZalraLin
    {
        /// <summary>
        /// A late-bound IDispatch call finds a property by its DispId, so each value must equal the
        /// ID the component publishes and the ID on the same property of ZalraLinClass; the
        /// declaration order here is not numeric order.
        /// </summary>
        [DispId(1032)] bool RestoreVolumeLabel { get; set; }
        [DispId(1031)] bool MultiDiskEraseDisks { get; set; }
        [DispId(1030)] bool ConvertSpacesToUnderscores { get; set; }
        /// <summary>
        /// The date bounds are typed as strings, so no date type or check is applied on the managed
        /// side and the text is passed through as given.
        /// </summary>
        [DispId(1028)] string SkipFilesBeforeDate { get; set; }
        [DispId(1029)] string SkipFilesAfterDate { get; set; }
        [DispId(1026)] bool ConvertLFtoCRLF { get; set; }
        [DispId(1027)] bool ConvertCRLFtoLF { get; set; }
        [DispId(1000)] bool Overwrite { get; set; }
        [DispId(1001)] bool IncludeDirectoryEntries { get; set; }
        [DispId(1002)] bool IncludeHiddenFiles { get; set; }
        [DispId(1003)] bool IncludeVolumeLabel { get; set; }
        [DispId(1004)] bool RecurseSubDirectories { get; set; }
        [DispId(1005)] bool StorePaths { get; set; }
        [DispId(1006)] bool UsePassword { get; set; }
        /// <summary>
        /// CompressionLevel is a plain int with no range check in this declaration, so whatever
        /// value is set is handed straight to the component.
        /// </summary>
        [DispId(1007)] int CompressionLevel { get; set; }
        [DispId(1008)] saxAction Action { get; set; }
        [DispId(1009)] string ExcludeFileMask { get; set; }
        [DispId(1010)] string ExtractDirectory { get; set; }
        [DispId(1011)] string IncludeFileMask { get; set; }
        [DispId(1012)] string NoCompressSuffixes { get; set; }
        [DispId(1013)] string Password { get; set; }
        [DispId(1014)] string SourceDirectory { get; set; }
        [DispId(1015)] string TemporaryPath { get; set; }
        [DispId(1016)] string ZipFileName { get; set; }
        [DispId(1017)] bool Delphi { get; set; }
        [DispId(1018)] bool MultiDiskCreate { get; set; }
        [DispId(1019)] bool MultiDiskUseDefaultDialogs { get; set; }
        [DispId(1020)] string MultiDiskDialogCaption { get; set; }
        /// <summary>
        /// These sizes are int, so values above int.MaxValue cannot be expressed through this
        /// interface.
        /// </summary>
        [DispId(1021)] int MultiDiskMaxVolumeSize { get; set; }
        [DispId(1022)] int MultiDiskFreeOnFirstDisk { get; set; }
        [DispId(1023)] int MultiDiskMinimumFreeOnDisk { get; set; }
        [DispId(1024)] string SerialNumber { get; set; }
    }

    public partial class ZalraLinClass
    {
        /// <summary>
        /// Each extern property has no C# body, so its implementation is supplied at run time
        /// rather than in this code; its DispId and type must stay identical to the matching
        /// property on _DZalraLin.
        /// </summary>
        [DispId(1032)] public virtual extern bool RestoreVolumeLabel { get; set; }
        [DispId(1031)] public virtual extern bool MultiDiskEraseDisks { get; set; }
        [DispId(1030)] public virtual extern bool ConvertSpacesToUnderscores { get; set; }
        [DispId(1028)] public virtual extern string SkipFilesBeforeDate { get; set; }
        [DispId(1029)] public virtual extern string SkipFilesAfterDate { get; set; }
        [DispId(1026)] public virtual extern bool ConvertLFtoCRLF { get; set; }
        [DispId(1027)] public virtual extern bool ConvertCRLFtoLF { get; set; }
        [DispId(1000)] public virtual extern bool Overwrite { get; set; }
        [DispId(1001)] public virtual extern bool IncludeDirectoryEntries { get; set; }
        [DispId(1002)] public virtual extern bool IncludeHiddenFiles { get; set; }
        [DispId(1003)] public virtual extern bool IncludeVolumeLabel { get; set; }
        [DispId(1004)] public virtual extern bool RecurseSubDirectories { get; set; }
        [DispId(1005)] public virtual extern bool StorePaths { get; set; }
        [DispId(1006)] public virtual extern bool UsePassword { get; set; }
        [DispId(1007)] public virtual extern int CompressionLevel { get; set; }
        [DispId(1008)] public virtual extern saxAction Action { get; set; }
        [DispId(1009)] public virtual extern string ExcludeFileMask { get; set; }
        [DispId(1010)] public virtual extern string ExtractDirectory { get; set; }
        [DispId(1011)] public virtual extern string IncludeFileMask { get; set; }
        [DispId(1012)] public virtual extern string NoCompressSuffixes { get; set; }
        [DispId(1013)] public virtual extern string Password { get; set; }
        [DispId(1014)] public virtual extern string SourceDirectory { get; set; }
        [DispId(1015)] public virtual extern string TemporaryPath { get; set; }
        [DispId(1016)] public virtual extern string ZipFileName { get; set; }
        [DispId(1017)] public virtual extern bool Delphi { get; set; }
        [DispId(1018)] public virtual extern bool MultiDiskCreate { get; set; }
        [DispId(1019)] public virtual extern bool MultiDiskUseDefaultDialogs { get; set; }
        [DispId(1020)] public virtual extern string MultiDiskDialogCaption { get; set; }
        [DispId(1021)] public virtual extern int MultiDiskMaxVolumeSize { get; set; }
        [DispId(1022)] public virtual extern int MultiDiskFreeOnFirstDisk { get; set; }
        [DispId(1023)] public virtual extern int MultiDiskMinimumFreeOnDisk { get; set; }
        [DispId(1024)] public virtual extern string SerialNumber { get; set; }
        /// <summary>
        /// The events follow the same order and handler types as _DZalraLinEvents_Event and, like
        /// the properties, have no C# body.
        /// </summary>
        public virtual extern event _DZalraLinEvents_ProcessStartedEventHandler ProcessStarted;
        public virtual extern event _DZalraLinEvents_ProcessEndedEventHandler ProcessEnded;
        public virtual extern event _DZalraLinEvents_OnErrorEventHandler OnError;
        public virtual extern event _DZalraLinEvents_FileCompressedEventHandler FileCompressed;
        public virtual extern event _DZalraLinEvents_FileStartedCompressingEventHandler FileStartedCompressing;
        public virtual extern event _DZalraLinEvents_FilePartCompressedEventHandler FilePartCompressed;
        public virtual extern event _DZalraLinEvents_FileStartedDecompressingEventHandler FileStartedDecompressing;
        public virtual extern event _DZalraLinEvents_FileDecompressedEventHandler FileDecompressed;
        public virtual extern event _DZalraLinEvents_FilePartDecompressedEventHandler FilePartDecompressed;
        public virtual extern event _DZalraLinEvents_FileInfoEventHandler FileInfo;
        public virtual extern event _DZalraLinEvents_TotalProcessingFileSizeEventHandler TotalProcessingFileSize;
        public virtual extern event _DZalraLinEvents_ProcessMessagesEventHandler ProcessMessages;
        public virtual extern event _DZalraLinEvents_StatisticsEventHandler Statistics;
        public virtual extern event _DZalraLinEvents_OnMultiDiskMessageEventHandler OnMultiDiskMessage;
        public virtual extern event _DZalraLinEvents_MultiDiskProcessStartedEventHandler MultiDiskProcessStarted;
        public virtual extern event _DZalraLinEvents_MultiDiskProcessEndedEventHandler MultiDiskProcessEnded;
        public virtual extern event _DZalraLinEvents_MultiDiskActionEventHandler MultiDiskAction;
    }
}
