/*
 * Receives the _DZalraLinEvents callbacks and relays each one to a delegate supplied by other
 * code. Each interface method checks its own public delegate field. When that field is set, the
 * method invokes it with the same arguments. When the field is null, the callback is dropped and
 * nothing happens. The delegate fields and the cookie are the only state. They start null and 0,
 * and code holding the instance can assign or replace them at any time.
 */
namespace ObreRa
{
    using System.Runtime.InteropServices;

    /// <summary>
    /// FHidden marks the type as one that type-library browsers should not display.
    /// ClassInterfaceType.None means COM reaches the object only through the interfaces it
    /// implements, here _DZalraLinEvents, and not through a generated class interface.
    /// </summary>
    [TypeLibType(TypeLibTypeFlags.FHidden), ClassInterface(ClassInterfaceType.None)]
    public sealed class _DZalraLinEvents_SinkHelper : _DZalraLinEvents
    {
        /// <summary>
        /// There is one public field per event method. A multicast delegate stored here runs every
        /// combined handler in order. An exception from any handler propagates back out of the
        /// matching method.
        /// </summary>
        public _DZalraLinEvents_ProcessStartedEventHandler m_ProcessStartedDelegate;
        public _DZalraLinEvents_ProcessEndedEventHandler m_ProcessEndedDelegate;
        public _DZalraLinEvents_OnErrorEventHandler m_OnErrorDelegate;
        public _DZalraLinEvents_FileCompressedEventHandler m_FileCompressedDelegate;
        public _DZalraLinEvents_FileStartedCompressingEventHandler m_FileStartedCompressingDelegate;
        public _DZalraLinEvents_FilePartCompressedEventHandler m_FilePartCompressedDelegate;
        public _DZalraLinEvents_FileStartedDecompressingEventHandler m_FileStartedDecompressingDelegate;
        public _DZalraLinEvents_FileDecompressedEventHandler m_FileDecompressedDelegate;
        public _DZalraLinEvents_FilePartDecompressedEventHandler m_FilePartDecompressedDelegate;
        public _DZalraLinEvents_FileInfoEventHandler m_FileInfoDelegate;
        public _DZalraLinEvents_TotalProcessingFileSizeEventHandler m_TotalProcessingFileSizeDelegate;
        public _DZalraLinEvents_ProcessMessagesEventHandler m_ProcessMessagesDelegate;
        public _DZalraLinEvents_StatisticsEventHandler m_StatisticsDelegate;
        public _DZalraLinEvents_OnMultiDiskMessageEventHandler m_OnMultiDiskMessageDelegate;
        public _DZalraLinEvents_MultiDiskProcessStartedEventHandler m_MultiDiskProcessStartedDelegate;
        public _DZalraLinEvents_MultiDiskProcessEndedEventHandler m_MultiDiskProcessEndedDelegate;
        public _DZalraLinEvents_MultiDiskActionEventHandler m_MultiDiskActionDelegate;
        /// <summary>
        /// The constructor sets this to 0, and no code in this class reads or changes it
        /// afterwards.
        /// </summary>
        public int m_dwCookie;

        /// <summary>
        /// Every method below follows the same pattern. A null field turns the call into a no-op,
        /// so an event with no handler is ignored and never throws.
        /// </summary>
        public void ProcessStarted()
        {
            if (this.m_ProcessStartedDelegate != null)
            {
                this.m_ProcessStartedDelegate();
                return;
            }
        }

        public void ProcessEnded()
        {
            if (this.m_ProcessEndedDelegate != null)
            {
                this.m_ProcessEndedDelegate();
                return;
            }
        }

        public void OnError(int a)
        {
            if (this.m_OnErrorDelegate != null)
            {
                this.m_OnErrorDelegate(a);
                return;
            }
        }

        public void FileCompressed(string a, int b, int c)
        {
            if (this.m_FileCompressedDelegate != null)
            {
                this.m_FileCompressedDelegate(a, b, c);
                return;
            }
        }

        public void FileStartedCompressing(string a, int b)
        {
            if (this.m_FileStartedCompressingDelegate != null)
            {
                this.m_FileStartedCompressingDelegate(a, b);
                return;
            }
        }

        public void FilePartCompressed(int a)
        {
            if (this.m_FilePartCompressedDelegate != null)
            {
                this.m_FilePartCompressedDelegate(a);
                return;
            }
        }

        public void FileStartedDecompressing(string a, int b, int c)
        {
            if (this.m_FileStartedDecompressingDelegate != null)
            {
                this.m_FileStartedDecompressingDelegate(a, b, c);
                return;
            }
        }

        public void FileDecompressed(string a, int b, int c)
        {
            if (this.m_FileDecompressedDelegate != null)
            {
                this.m_FileDecompressedDelegate(a, b, c);
                return;
            }
        }

        public void FilePartDecompressed(int a)
        {
            if (this.m_FilePartDecompressedDelegate != null)
            {
                this.m_FilePartDecompressedDelegate(a);
                return;
            }
        }

        /// <summary>
        /// All nine values are passed through unchanged, with no checking or conversion in between.
        /// </summary>
        public void FileInfo(string a, int b, int c, int d, int e, int f, int g, int h, int i)
        {
            if (this.m_FileInfoDelegate != null)
            {
                this.m_FileInfoDelegate(a, b, c, d, e, f, g, h, i);
                return;
            }
        }

        public void TotalProcessingFileSize(int a)
        {
            if (this.m_TotalProcessingFileSizeDelegate != null)
            {
                this.m_TotalProcessingFileSizeDelegate(a);
                return;
            }
        }

        /// <summary>
        /// The ref flag lets the handler answer the caller, because whatever value the delegate
        /// leaves in a is written back to the caller's variable. With no delegate set, a comes back
        /// exactly as it was passed. With several combined handlers, each sees the value left by
        /// the one before it, and the last one's value is returned.
        /// </summary>
        public void ProcessMessages(ref bool a)
        {
            if (this.m_ProcessMessagesDelegate != null)
            {
                this.m_ProcessMessagesDelegate(ref a);
                return;
            }
        }

        public void Statistics(double a, double b, int c, int d)
        {
            if (this.m_StatisticsDelegate != null)
            {
                this.m_StatisticsDelegate(a, b, c, d);
                return;
            }
        }

        public void OnMultiDiskMessage(int a, string b)
        {
            if (this.m_OnMultiDiskMessageDelegate != null)
            {
                this.m_OnMultiDiskMessageDelegate(a, b);
                return;
            }
        }

        public void MultiDiskProcessStarted()
        {
            if (this.m_MultiDiskProcessStartedDelegate != null)
            {
                this.m_MultiDiskProcessStartedDelegate();
                return;
            }
        }

        public void MultiDiskProcessEnded()
        {
            if (this.m_MultiDiskProcessEndedDelegate != null)
            {
                this.m_MultiDiskProcessEndedDelegate();
                return;
            }
        }

        /// <summary>
        /// Only e is passed by reference, so a handler reports its choice through e, while a, b, c
        /// and d are input only. As with ProcessMessages, e comes back unchanged when no delegate
        /// is set.
        /// </summary>
        public void MultiDiskAction(int a, int b, int c, string d, ref int e)
        {
            if (this.m_MultiDiskActionDelegate != null)
            {
                this.m_MultiDiskActionDelegate(a, b, c, d, ref e);
                return;
            }
        }

        /// <summary>
        /// The constructor is internal, so only code in this assembly can create the sink. It sets
        /// the cookie to 0 and every delegate to null, which matches the fields' default values.
        /// Every event is therefore ignored until a field is assigned.
        /// </summary>
        internal _DZalraLinEvents_SinkHelper()
        {
            this.m_dwCookie = 0;
            this.m_ProcessStartedDelegate = null;
            this.m_ProcessEndedDelegate = null;
            this.m_OnErrorDelegate = null;
            this.m_FileCompressedDelegate = null;
            this.m_FileStartedCompressingDelegate = null;
            this.m_FilePartCompressedDelegate = null;
            this.m_FileStartedDecompressingDelegate = null;
            this.m_FileDecompressedDelegate = null;
            this.m_FilePartDecompressedDelegate = null;
            this.m_FileInfoDelegate = null;
            this.m_TotalProcessingFileSizeDelegate = null;
            this.m_ProcessMessagesDelegate = null;
            this.m_StatisticsDelegate = null;
            this.m_OnMultiDiskMessageDelegate = null;
            this.m_MultiDiskProcessStartedDelegate = null;
            this.m_MultiDiskProcessEndedDelegate = null;
            this.m_MultiDiskActionDelegate = null;
        }
    }
}
