/*
 * Declares the managed side of a licensed, creatable ActiveX control so that .NET code can create
 * it, call it and receive its events. ZalraLinClass is the coclass: each call on it is forwarded
 * by the runtime to the COM object and picked out by its DispId in the dispatch interface
 * _DZalraLin. Events run the other way: the control invokes, by DispId, the members of the source
 * interface _DZalraLinEvents, and the delegate types mirror those members so that managed handlers
 * can be attached. Strings cross as BSTRs in both directions, and saxAction supplies fixed integer
 * codes.
 */
namespace ObreRa
{
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using System;
    
    
    [ComImport]
    [TypeLibType(TypeLibTypeFlags.FCanCreate | TypeLibTypeFlags.FLicensed | TypeLibTypeFlags.FControl)]
    [ClassInterface(ClassInterfaceType.None)]
    [ComSourceInterfaces("ObreRa._DZalraLinEvents\0\0")]
    [Guid("9D6EFB87-5E95-11D2-BB0C-444553540000")]
    public partial class ZalraLinClass : _DZalraLin, ZalraLin, _DZalraLinEvents_Event
    {
        
        /// <summary>
        /// The window handle is declared as a 32-bit int, so a managed IntPtr handle has to be
        /// converted before the call. The returned BSTR becomes a managed string, and a null BSTR
        /// arrives as null.
        /// </summary>
        [DispId(2015)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string BrowseForFolder(int hWindowHandle, [MarshalAs(UnmanagedType.BStr)] string strTitle);
        
        /// <summary>
        /// Like every int-returning member here, the result comes back from the control unchanged.
        /// Nothing in this declaration turns it into an exception, so the caller has to test the
        /// value itself.
        /// </summary>
        [DispId(2014)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern int RemoveSFXStubFromZip([MarshalAs(UnmanagedType.BStr)] string strZipFileName);
        
        /// <summary>
        /// Takes only the archive path as a BSTR. Any other input it uses has to come from the
        /// control's own state.
        /// </summary>
        [DispId(2013)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern int CreateSFXFromZip([MarshalAs(UnmanagedType.BStr)] string strZipFileName);
        
        /// <summary>
        /// Both the archive path and the new comment text are marshalled as BSTRs, and an int
        /// status is returned.
        /// </summary>
        [DispId(2012)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern int SetArchiveComment([MarshalAs(UnmanagedType.BStr)] string strZipFileName, [MarshalAs(UnmanagedType.BStr)] string strComment);
        
        /// <summary>
        /// The comment text comes back as a managed string, and the result is null when the control
        /// returns a null BSTR.
        /// </summary>
        [DispId(2011)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetArchiveComment([MarshalAs(UnmanagedType.BStr)] string strZipFileName);
        
        /// <summary>
        /// Takes an input path and an output path as two separate BSTRs, so the order of the
        /// arguments matters.
        /// </summary>
        [DispId(2010)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern int CreateZipFromMultiFileArchive([MarshalAs(UnmanagedType.BStr)] string strInFile, [MarshalAs(UnmanagedType.BStr)] string strOutFile);
        
        [DispId(2009)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern int TestArchive([MarshalAs(UnmanagedType.BStr)] string strZipFileName);
        
        /// <summary>
        /// Takes an input path followed by an output path, in the same order as
        /// CreateZipFromMultiFileArchive.
        /// </summary>
        [DispId(2008)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern int CreateMultiDiskArchiveFromZip([MarshalAs(UnmanagedType.BStr)] string strInFile, [MarshalAs(UnmanagedType.BStr)] string strOutFile);
        
        [DispId(2007)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern int TimeStampArchive([MarshalAs(UnmanagedType.BStr)] string strZipFileName);
        
        /// <summary>
        /// Takes no arguments, so whatever it works on has to be set on the control object before
        /// the call.
        /// </summary>
        [DispId(2000)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern int Add();
        
        /// <summary>
        /// Maps an int error number to descriptive text that is returned as a BSTR.
        /// </summary>
        [DispId(2001)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetUnzipErrorDescription(int nError);
        
        [DispId(2002)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetZipErrorDescription(int nError);
        
        /// <summary>
        /// Returns a stored error number without taking any input, so the value reflects earlier
        /// calls on the same control instance.
        /// </summary>
        [DispId(2003)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern int GetLastZipError();
        
        [DispId(2004)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern int GetLastUnzipError();
        
        /// <summary>
        /// Takes no arguments, like Add, so its input comes from state the control already holds.
        /// </summary>
        [DispId(2005)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern int Extract();
        
        /// <summary>
        /// In a dispatch call the managed bool travels as a VARIANT_BOOL, where true is -1 and
        /// false is 0.
        /// </summary>
        [DispId(2006)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern int FixZipFile([MarshalAs(UnmanagedType.BStr)] string strZipFileName, bool bHarder);
        
        /// <summary>
        /// -552 is the standard DISPID_ABOUTBOX that ActiveX containers use to find a control's
        /// about box, so this number must stay as it is.
        /// </summary>
        [DispId(-552)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern void AboutBox();
    }
    
    [ComImport]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    [Guid("B36A80F3-5D03-465A-BA01-BADD3E541750")]
    [TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDispatchable)]
    public partial interface _DZalraLin
    {
        /// <summary>
        /// Calls on a dispatch interface go through IDispatch by DispId, not by position. Each
        /// DispId here must therefore match the control's type library and the same member on
        /// ZalraLinClass, and the declaration order, which runs from 2015 down, has no effect on
        /// calls.
        /// </summary>
        [DispId(2015)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string BrowseForFolder(int hWindowHandle, [MarshalAs(UnmanagedType.BStr)] string strTitle);
        
        [DispId(2014)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        int RemoveSFXStubFromZip([MarshalAs(UnmanagedType.BStr)] string strZipFileName);
        
        [DispId(2013)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        int CreateSFXFromZip([MarshalAs(UnmanagedType.BStr)] string strZipFileName);
        
        [DispId(2012)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        int SetArchiveComment([MarshalAs(UnmanagedType.BStr)] string strZipFileName, [MarshalAs(UnmanagedType.BStr)] string strComment);
        
        [DispId(2011)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetArchiveComment([MarshalAs(UnmanagedType.BStr)] string strZipFileName);
        
        [DispId(2010)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        int CreateZipFromMultiFileArchive([MarshalAs(UnmanagedType.BStr)] string strInFile, [MarshalAs(UnmanagedType.BStr)] string strOutFile);
        
        [DispId(2009)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        int TestArchive([MarshalAs(UnmanagedType.BStr)] string strZipFileName);
        
        [DispId(2008)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        int CreateMultiDiskArchiveFromZip([MarshalAs(UnmanagedType.BStr)] string strInFile, [MarshalAs(UnmanagedType.BStr)] string strOutFile);
        
        [DispId(2007)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        int TimeStampArchive([MarshalAs(UnmanagedType.BStr)] string strZipFileName);
        
        /// <summary>
        /// DispId 2000 is the lowest id in the interface, and the ids from 2000 to 2015 are each
        /// used once.
        /// </summary>
        [DispId(2000)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        int Add();
        
        [DispId(2001)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetUnzipErrorDescription(int nError);
        
        [DispId(2002)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetZipErrorDescription(int nError);
        
        [DispId(2003)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        int GetLastZipError();
        
        [DispId(2004)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        int GetLastUnzipError();
        
        [DispId(2005)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        int Extract();
        
        /// <summary>
        /// The bHarder flag crosses as a VARIANT_BOOL, the same as on ZalraLinClass.FixZipFile.
        /// </summary>
        [DispId(2006)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        int FixZipFile([MarshalAs(UnmanagedType.BStr)] string strZipFileName, bool bHarder);
        
        [DispId(-552)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void AboutBox();
    }
    
    /// <summary>
    /// Each delegate repeats the parameters of the _DZalraLinEvents member with the matching name.
    /// ComVisible(false) keeps these types out of COM, so they serve only managed handlers.
    /// </summary>
    [ComVisible(false)]
    public delegate void _DZalraLinEvents_FileCompressedEventHandler([MarshalAs(UnmanagedType.BStr)] string strFileName, int nOriginalFileSize, int nCompressedFileSize);
    
    [ComVisible(false)]
    public delegate void _DZalraLinEvents_FileDecompressedEventHandler([MarshalAs(UnmanagedType.BStr)] string strFileName, int nOriginalFileSize, int nCompressedFileSize);
    
    /// <summary>
    /// The CRC arrives as a signed int, so a checksum above int.MaxValue shows as negative, and
    /// casting to uint gives back the 32-bit value. The timestamp is split into separate day,
    /// month, year, hour and minute ints, with no seconds.
    /// </summary>
    [ComVisible(false)]
    public delegate void _DZalraLinEvents_FileInfoEventHandler([MarshalAs(UnmanagedType.BStr)] string strFileName, int nUncompressedSize, int nCompressedSize, int nCrc32, int nDay, int nMonth, int nYear, int nHour, int nMinute);
    
    [ComVisible(false)]
    public delegate void _DZalraLinEvents_FilePartCompressedEventHandler(int nSize);
    
    [ComVisible(false)]
    public delegate void _DZalraLinEvents_FilePartDecompressedEventHandler(int nSize);
    
    [ComVisible(false)]
    public delegate void _DZalraLinEvents_FileStartedCompressingEventHandler([MarshalAs(UnmanagedType.BStr)] string strFileName, int nSize);
    
    [ComVisible(false)]
    public delegate void _DZalraLinEvents_FileStartedDecompressingEventHandler([MarshalAs(UnmanagedType.BStr)] string strFileName, int nOriginalFileSize, int nCompressedFileSize);
    
    /// <summary>
    /// pnResponse is passed by reference, so a value the handler assigns is carried back to the
    /// control when the handler returns.
    /// </summary>
    [ComVisible(false)]
    public delegate void _DZalraLinEvents_MultiDiskActionEventHandler(int nActionType, int nDiskNum, int nTotalDisks, [MarshalAs(UnmanagedType.BStr)] string strDrive, ref int pnResponse);
    
    /// <summary>
    /// Takes no arguments, so a handler learns only that the event fired.
    /// </summary>
    [ComVisible(false)]
    public delegate void _DZalraLinEvents_MultiDiskProcessEndedEventHandler();
    
    [ComVisible(false)]
    public delegate void _DZalraLinEvents_MultiDiskProcessStartedEventHandler();
    
    [ComVisible(false)]
    public delegate void _DZalraLinEvents_OnErrorEventHandler(int nError);
    
    [ComVisible(false)]
    public delegate void _DZalraLinEvents_OnMultiDiskMessageEventHandler(int nError, [MarshalAs(UnmanagedType.BStr)] string strMessage);
    
    [ComVisible(false)]
    public delegate void _DZalraLinEvents_ProcessEndedEventHandler();
    
    /// <summary>
    /// pAbort is passed by reference, so setting it inside the handler returns the new value to the
    /// control.
    /// </summary>
    [ComVisible(false)]
    public delegate void _DZalraLinEvents_ProcessMessagesEventHandler(ref bool pAbort);
    
    [ComVisible(false)]
    public delegate void _DZalraLinEvents_ProcessStartedEventHandler();
    
    /// <summary>
    /// The two percentages come as doubles and the two processed counts as ints. The handler
    /// receives them as four separate arguments.
    /// </summary>
    [ComVisible(false)]
    public delegate void _DZalraLinEvents_StatisticsEventHandler(double TotalPercent, double FilePercent, int TotalProcessed, int FileProcessed);
    
    [ComVisible(false)]
    public delegate void _DZalraLinEvents_TotalProcessingFileSizeEventHandler(int nSize);
    
    /// <summary>
    /// The source interface named in ZalraLinClass's ComSourceInterfaces attribute. The control
    /// calls these members through IDispatch, and the numbers 1 to 17 are how it chooses which
    /// member to call.
    /// </summary>
    [ComImport]
    [Guid("8E3551F8-CD16-4F65-9F67-435156A13E86")]
    [TypeLibType(TypeLibTypeFlags.FDispatchable)]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface _DZalraLinEvents
    {
        
        /// <summary>
        /// Takes no arguments, and together with ProcessEnded it has the simplest signature in the
        /// interface.
        /// </summary>
        [DispId(1)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void ProcessStarted();
        
        [DispId(2)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void ProcessEnded();
        
        /// <summary>
        /// Reports only an int error number. Turning it into text takes a separate call such as
        /// GetZipErrorDescription.
        /// </summary>
        [DispId(3)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void OnError(int nError);
        
        [DispId(4)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void FileCompressed([MarshalAs(UnmanagedType.BStr)] string strFileName, int nOriginalFileSize, int nCompressedFileSize);
        
        [DispId(5)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void FileStartedCompressing([MarshalAs(UnmanagedType.BStr)] string strFileName, int nSize);
        
        [DispId(6)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void FilePartCompressed(int nSize);
        
        [DispId(7)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void FileStartedDecompressing([MarshalAs(UnmanagedType.BStr)] string strFileName, int nOriginalFileSize, int nCompressedFileSize);
        
        [DispId(8)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void FileDecompressed([MarshalAs(UnmanagedType.BStr)] string strFileName, int nOriginalFileSize, int nCompressedFileSize);
        
        [DispId(9)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void FilePartDecompressed(int nSize);
        
        /// <summary>
        /// Has the longest signature here: nine arguments that must keep this order, because
        /// dispatch arguments are matched by position.
        /// </summary>
        [DispId(10)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void FileInfo([MarshalAs(UnmanagedType.BStr)] string strFileName, int nUncompressedSize, int nCompressedSize, int nCrc32, int nDay, int nMonth, int nYear, int nHour, int nMinute);
        
        [DispId(11)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void TotalProcessingFileSize(int nSize);
        
        /// <summary>
        /// The only member with a ref bool. Whatever the sink leaves in pAbort is what the control
        /// reads back after the call.
        /// </summary>
        [DispId(12)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void ProcessMessages(ref bool pAbort);
        
        [DispId(13)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void Statistics(double TotalPercent, double FilePercent, int TotalProcessed, int FileProcessed);
        
        [DispId(14)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void OnMultiDiskMessage(int nError, [MarshalAs(UnmanagedType.BStr)] string strMessage);
        
        [DispId(15)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void MultiDiskProcessStarted();
        
        [DispId(16)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void MultiDiskProcessEnded();
        
        /// <summary>
        /// pnResponse is the only ref int among the events, and the sink's value is carried back to
        /// the control.
        /// </summary>
        [DispId(17)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void MultiDiskAction(int nActionType, int nDiskNum, int nTotalDisks, [MarshalAs(UnmanagedType.BStr)] string strDrive, ref int pnResponse);
    }
    
    /// <summary>
    /// The Guid identifies this enum in the type library. The member values are what actually cross
    /// to the control.
    /// </summary>
    [Guid("7D1251AA-FEB6-4383-9807-167141E5687F")]
    public enum saxAction
    {
        
        /// <summary>
        /// Numbering starts at 1, so default(saxAction), which is 0, matches no named member and
        /// must not be taken for a valid action.
        /// </summary>
        zalraLin_ADD = 1,
        
        zalraLin_FRESHEN = 2,
        
        zalraLin_UPDATE = 3,
        
        zalraLin_MOVE = 4,
        
        zalraLin_DELETE = 5,
        
        /// <summary>
        /// The values carry on from 5 to 6 without a gap where the name prefix changes, so the
        /// whole enum covers 1 to 9.
        /// </summary>
        saxUnZip_EXTRACT = 6,
        
        saxUnZip_FRESHEN = 7,
        
        saxUnZip_UPDATE = 8,
        
        /// <summary>
        /// 9 is the highest value, and any int above it cast to saxAction has no name.
        /// </summary>
        saxUnZip_LIST = 9,
    }
}
