/*
 * Defines plain event-argument classes and one matching handler delegate per class, in the (object
 * sender, args) shape that .NET events use. Each class's constructor copies its parameters into
 * public fields of the same names, and the classes hold no other logic. Handlers get the instance
 * the raiser built, so any field a handler assigns stays on that shared object and can be read by
 * whoever keeps the reference. None of these types depend on each other beyond that pairing.
 */
namespace AxObreRa
{
    using System.Windows.Forms;

    public class _DZalraLinEvents_OnErrorEvent
    {
        /// <summary>
        /// The parameter has the same name as the field, so the this. prefix is what makes the
        /// assignment reach the field; without it the parameter would be assigned to itself and
        /// nError would stay 0.
        /// </summary>
        public _DZalraLinEvents_OnErrorEvent(int nError)
        {
            this.nError = nError;
        }

        public int nError;
    }

    public class _DZalraLinEvents_FileCompressedEvent
    {
        /// <summary>
        /// The two sizes are stored exactly as given; nothing checks that the compressed size is
        /// smaller or that either is non-negative.
        /// </summary>
        public _DZalraLinEvents_FileCompressedEvent(string strFileName, int nOriginalFileSize, int nCompressedFileSize)
        {
            this.strFileName = strFileName;
            this.nOriginalFileSize = nOriginalFileSize;
            this.nCompressedFileSize = nCompressedFileSize;
        }

        public string strFileName;
        public int nOriginalFileSize;
        public int nCompressedFileSize;
    }

    public class _DZalraLinEvents_FileStartedCompressingEvent
    {
        public _DZalraLinEvents_FileStartedCompressingEvent(string strFileName, int nSize)
        {
            this.strFileName = strFileName;
            this.nSize = nSize;
        }
        public string strFileName;
        public int nSize;
    }

    /// <summary>
    /// Only a size is carried here, with no file name, so a handler must link it to the file named
    /// by the most recent started-compressing argument it received.
    /// </summary>
    public class _DZalraLinEvents_FilePartCompressedEvent
    {
        public _DZalraLinEvents_FilePartCompressedEvent(int nSize)
        {
            this.nSize = nSize;
        }

        public int nSize;
    }

    public class _DZalraLinEvents_FileStartedDecompressingEvent
    {
        public _DZalraLinEvents_FileStartedDecompressingEvent(string strFileName, int nOriginalFileSize, int nCompressedFileSize)
        {
            this.strFileName = strFileName;
            this.nOriginalFileSize = nOriginalFileSize;
            this.nCompressedFileSize = nCompressedFileSize;
        }

        public string strFileName;
        public int nOriginalFileSize;
        public int nCompressedFileSize;
    }

    public class _DZalraLinEvents_FileDecompressedEvent
    {
        public _DZalraLinEvents_FileDecompressedEvent(string strFileName, int nOriginalFileSize, int nCompressedFileSize)
        {
            this.strFileName = strFileName;
            this.nOriginalFileSize = nOriginalFileSize;
            this.nCompressedFileSize = nCompressedFileSize;
        }

        public string strFileName;
        public int nOriginalFileSize;
        public int nCompressedFileSize;
    }

    public class _DZalraLinEvents_FilePartDecompressedEvent
    {
        public _DZalraLinEvents_FilePartDecompressedEvent(int nSize)
        {
            this.nSize = nSize;
        }

        public int nSize;
    }

    public class _DZalraLinEvents_FileInfoEvent
    {
        /// <summary>
        /// All nine values are copied unchecked, so an impossible date such as nDay 31 with nMonth
        /// 2 is kept as given.
        /// </summary>
        public _DZalraLinEvents_FileInfoEvent(string strFileName, int nUncompressedSize, int nCompressedSize, int nCrc32, int nDay, int nMonth, int nYear, int nHour, int nMinute)
        {
            this.strFileName = strFileName;
            this.nUncompressedSize = nUncompressedSize;
            this.nCompressedSize = nCompressedSize;
            this.nCrc32 = nCrc32;
            this.nDay = nDay;
            this.nMonth = nMonth;
            this.nYear = nYear;
            this.nHour = nHour;
            this.nMinute = nMinute;
        }

        public string strFileName;
        public int nUncompressedSize;
        public int nCompressedSize;
        /// <summary>
        /// A 32-bit checksum stored in a signed int shows values at or above 0x80000000 as negative
        /// numbers, for example 0x80000000 reads as -2147483648, so compare or print it as uint to
        /// see the unsigned value.
        /// </summary>
        public int nCrc32;
        public int nDay;
        public int nMonth;
        public int nYear;
        public int nHour;
        public int nMinute;
    }

    public class _DZalraLinEvents_TotalProcessingFileSizeEvent
    {
        public _DZalraLinEvents_TotalProcessingFileSizeEvent(int nSize)
        {
            this.nSize = nSize;
        }

        public int nSize;
    }

    public class _DZalraLinEvents_ProcessMessagesEvent
    {
        /// <summary>
        /// The constructor only seeds pAbort; because the field is public and the object is passed
        /// by reference, a handler may overwrite it and the raiser sees the new value on the same
        /// instance after the call.
        /// </summary>
        public _DZalraLinEvents_ProcessMessagesEvent(bool pAbort)
        {
            this.pAbort = pAbort;
        }

        public bool pAbort;
    }

    public class _DZalraLinEvents_StatisticsEvent
    {
        /// <summary>
        /// The percentages are doubles and the processed counts are ints; the constructor stores
        /// them without scaling or range checks, so their units are whatever the raiser passes.
        /// </summary>
        public _DZalraLinEvents_StatisticsEvent(double totalPercent, double filePercent, int totalProcessed, int fileProcessed)
        {
            this.totalPercent = totalPercent;
            this.filePercent = filePercent;
            this.totalProcessed = totalProcessed;
            this.fileProcessed = fileProcessed;
        }

        public double totalPercent;
        public double filePercent;
        public int totalProcessed;
        public int fileProcessed;
    }

    public class _DZalraLinEvents_OnMultiDiskMessageEvent
    {
        public _DZalraLinEvents_OnMultiDiskMessageEvent(int nError, string strMessage)
        {
            this.nError = nError;
            this.strMessage = strMessage;
        }

        public int nError;
        public string strMessage;
    }

    public class _DZalraLinEvents_MultiDiskActionEvent
    {
        /// <summary>
        /// pnResponse, like pAbort above, is a plain mutable field, so a handler's answer is
        /// written back into this same object rather than returned from the delegate.
        /// </summary>
        public _DZalraLinEvents_MultiDiskActionEvent(int nActionType, int nDiskNum, int nTotalDisks, string strDrive, int pnResponse)
        {
            this.nActionType = nActionType;
            this.nDiskNum = nDiskNum;
            this.nTotalDisks = nTotalDisks;
            this.strDrive = strDrive;
            this.pnResponse = pnResponse;
        }

        public int nActionType;
        public int nDiskNum;
        public int nTotalDisks;
        public string strDrive;
        public int pnResponse;
    }

    /// <summary>
    /// Every delegate below returns void, so a handler can only pass information back by changing
    /// fields on its argument object.
    /// </summary>
    public delegate void _DZalraLinEvents_OnErrorEventHandler(object sender, _DZalraLinEvents_OnErrorEvent e);

    public delegate void _DZalraLinEvents_FileCompressedEventHandler(object sender, _DZalraLinEvents_FileCompressedEvent e);

    public delegate void _DZalraLinEvents_FileDecompressedEventHandler(object sender, _DZalraLinEvents_FileDecompressedEvent e);

    public delegate void _DZalraLinEvents_FileInfoEventHandler(object sender, _DZalraLinEvents_FileInfoEvent e);

    public delegate void _DZalraLinEvents_FilePartCompressedEventHandler(object sender, _DZalraLinEvents_FilePartCompressedEvent e);

    public delegate void _DZalraLinEvents_FilePartDecompressedEventHandler(object sender, _DZalraLinEvents_FilePartDecompressedEvent e);

    public delegate void _DZalraLinEvents_FileStartedCompressingEventHandler(object sender, _DZalraLinEvents_FileStartedCompressingEvent e);

    public delegate void _DZalraLinEvents_FileStartedDecompressingEventHandler(object sender, _DZalraLinEvents_FileStartedDecompressingEvent e);

    public delegate void _DZalraLinEvents_MultiDiskActionEventHandler(object sender, _DZalraLinEvents_MultiDiskActionEvent e);

    public delegate void _DZalraLinEvents_OnMultiDiskMessageEventHandler(object sender, _DZalraLinEvents_OnMultiDiskMessageEvent e);

    public delegate void _DZalraLinEvents_ProcessMessagesEventHandler(object sender, _DZalraLinEvents_ProcessMessagesEvent e);

    public delegate void _DZalraLinEvents_StatisticsEventHandler(object sender, _DZalraLinEvents_StatisticsEvent e);

    /// <summary>
    /// Sizes in these classes are ints, so any value must fit between -2147483648 and 2147483647.
    /// </summary>
    public delegate void _DZalraLinEvents_TotalProcessingFileSizeEventHandler(object sender, _DZalraLinEvents_TotalProcessingFileSizeEvent e);
}
