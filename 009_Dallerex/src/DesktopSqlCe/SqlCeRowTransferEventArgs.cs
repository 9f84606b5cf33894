/*
 * Carries one DataRow's transfer progress to event handlers: the row, its number, the total row
 * count and the transfer state, plus the inherited Cancel flag that handlers may set.
 */
using System.Data;
using System.ComponentModel;

namespace Dallerex.DesktopSqlCe
{
	public class SqlCeRowTransferEventArgs : System.ComponentModel.CancelEventArgs
	{
		private DataRow m_row;
		private int m_nRowNumber;
		private int m_nRowCount;
		/// <summary>
		/// The constructor always replaces this Updating default with its mode argument.
		/// </summary>
		private TransferState m_state = TransferState.Updating;

		internal SqlCeRowTransferEventArgs( DataRow row, int nRowNumber, int nRowCount, TransferState mode)
		{
			m_row = row;
			m_state = mode;
			m_nRowNumber = nRowNumber;
			m_nRowCount = nRowCount;
		}

		public int RowNumber
		{
			get { return m_nRowNumber; }
		}
		public int RowCount
		{
			get { return m_nRowCount; }
		}

		public DataRow Row
		{
			get { return m_row; }
		}

		public TransferState State
		{
			get { return m_state; }
		}
	}
}
