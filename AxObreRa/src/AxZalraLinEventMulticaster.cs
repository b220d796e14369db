/*
 * Relays the COM control's `_DZalraLinEvents` callbacks to the owning `AxZalraLin` wrapper. Each
 * callback packs its arguments into a matching event-args object and calls the parent's matching
 * Raise method, with the parent as sender. Callbacks with no data pass a fresh `EventArgs`. The
 * two callbacks with `ref` parameters copy the handlers' value back out, so the COM caller sees
 * any change made by a handler. The parent given to the constructor is the only state.
 */
using System;
using System.Windows.Forms;
using System.Runtime.InteropServices;
using AxHost = System.Windows.Forms.AxHost;
namespace AxObreRa
{
	/// <summary>
	/// `ClassInterfaceType.None` stops a class interface from being generated, so COM reaches this
	/// object only through the event interface it implements.
	/// </summary>
	[ClassInterface(ClassInterfaceType.None)]
	public class AxZalraLinEventMulticaster : ObreRa._DZalraLinEvents
	{
		/// <summary>
		/// The wrapper every callback forwards to; it is set once in the constructor, stored as
		/// given and never reassigned.
		/// </summary>
		private AxZalraLin parent;

		public AxZalraLinEventMulticaster(AxZalraLin parent)
		
		{
			this.parent = parent;
		}


		/// <summary>
		/// This callback carries no data, so handlers receive a new empty `EventArgs` rather than a
		/// typed args object.
		/// </summary>
		public virtual void ProcessStarted()
		
		{
			EventArgs e = new EventArgs();
			parent.RaiseOnProcessStarted(parent, e);
		}


		public virtual void ProcessEnded()
		
		{
			EventArgs e = new EventArgs();
			parent.RaiseOnProcessEnded(parent, e);
		}


		public virtual void OnError(int nError)
		
		{
			_DZalraLinEvents_OnErrorEvent e = new _DZalraLinEvents_OnErrorEvent(nError);
			parent.RaiseOnOnError(parent, e);
		}


		public virtual void FileCompressed(string strFileName, int nOriginalFileSize, int nCompressedFileSize)
		
		{
			_DZalraLinEvents_FileCompressedEvent e = new _DZalraLinEvents_FileCompressedEvent(strFileName, nOriginalFileSize, nCompressedFileSize);
			parent.RaiseOnFileCompressed(parent, e);
		}


		public virtual void FileStartedCompressing(string strFileName, int nSize)
		
		{
			_DZalraLinEvents_FileStartedCompressingEvent e = new _DZalraLinEvents_FileStartedCompressingEvent(strFileName, nSize);
			parent.RaiseOnFileStartedCompressing(parent, e);
		}


		public virtual void FilePartCompressed(int nSize)
		
		{
			_DZalraLinEvents_FilePartCompressedEvent e = new _DZalraLinEvents_FilePartCompressedEvent(nSize);
			parent.RaiseOnFilePartCompressed(parent, e);
		}


		public virtual void FileStartedDecompressing(string strFileName, int nOriginalFileSize, int nCompressedFileSize)
		
		{
			_DZalraLinEvents_FileStartedDecompressingEvent e = new _DZalraLinEvents_FileStartedDecompressingEvent(strFileName, nOriginalFileSize, nCompressedFileSize);
			parent.RaiseOnFileStartedDecompressing(parent, e);
		}


		public virtual void FileDecompressed(string strFileName, int nOriginalFileSize, int nCompressedFileSize)
		
		{
			_DZalraLinEvents_FileDecompressedEvent e = new _DZalraLinEvents_FileDecompressedEvent(strFileName, nOriginalFileSize, nCompressedFileSize);
			parent.RaiseOnFileDecompressed(parent, e);
		}


		public virtual void FilePartDecompressed(int nSize)
		
		{
			_DZalraLinEvents_FilePartDecompressedEvent e = new _DZalraLinEvents_FilePartDecompressedEvent(nSize);
			parent.RaiseOnFilePartDecompressed(parent, e);
		}


		/// <summary>
		/// All nine values are passed through in order and unchanged; the date and time stay as
		/// separate integers.
		/// </summary>
		public virtual void FileInfo(string strFileName, int nUncompressedSize, int nCompressedSize, int nCrc32, int nDay, int nMonth, int nYear, int nHour, int nMinute)
		
		{
			_DZalraLinEvents_FileInfoEvent e = new _DZalraLinEvents_FileInfoEvent(strFileName, nUncompressedSize, nCompressedSize, nCrc32, nDay, nMonth, nYear, nHour, nMinute);
			parent.RaiseOnFileInfo(parent, e);
		}


		public virtual void TotalProcessingFileSize(int nSize)
		
		{
			_DZalraLinEvents_TotalProcessingFileSizeEvent e = new _DZalraLinEvents_TotalProcessingFileSizeEvent(nSize);
			parent.RaiseOnTotalProcessingFileSize(parent, e);
		}


		public virtual void ProcessMessages(ref bool pAbort)
		
		{
			// The incoming abort flag seeds the args, so a handler sees the caller's current value
			// before deciding.
			_DZalraLinEvents_ProcessMessagesEvent e = new _DZalraLinEvents_ProcessMessagesEvent(pAbort);
			parent.RaiseOnProcessMessages(parent, e);
			// Writing `e.pAbort` back through `ref` is what lets a handler's choice reach the COM
			// caller; if this line is dropped, setting the flag has no effect.
			pAbort = e.pAbort;
		}


		/// <summary>
		/// The two percentages stay as doubles and the two processed counts as integers, in the
		/// order received.
		/// </summary>
		public virtual void Statistics(double totalPercent, double filePercent, int totalProcessed, int fileProcessed)
		
		{
			_DZalraLinEvents_StatisticsEvent e = new _DZalraLinEvents_StatisticsEvent(totalPercent, filePercent, totalProcessed, fileProcessed);
			parent.RaiseOnStatistics(parent, e);
		}


		public virtual void OnMultiDiskMessage(int nError, string strMessage)
		
		{
			_DZalraLinEvents_OnMultiDiskMessageEvent e = new _DZalraLinEvents_OnMultiDiskMessageEvent(nError, strMessage);
			parent.RaiseOnOnMultiDiskMessage(parent, e);
		}


		public virtual void MultiDiskProcessStarted()
		
		{
			EventArgs e = new EventArgs();
			parent.RaiseOnMultiDiskProcessStarted(parent, e);
		}


		public virtual void MultiDiskProcessEnded()
		
		{
			EventArgs e = new EventArgs();
			parent.RaiseOnMultiDiskProcessEnded(parent, e);
		}


		public virtual void MultiDiskAction(int nActionType, int nDiskNum, int nTotalDisks, string strDrive, ref int pnResponse)
		
		{
			// The caller's current response seeds the args, so handlers can read it before
			// replacing it.
			_DZalraLinEvents_MultiDiskActionEvent e = new _DZalraLinEvents_MultiDiskActionEvent(nActionType, nDiskNum, nTotalDisks, strDrive, pnResponse);
			parent.RaiseOnMultiDiskAction(parent, e);
			// Copies the handler's response back through `ref`; if no handler changes it, the
			// caller gets its original value.
			pnResponse = e.pnResponse;
		}
	}
}
