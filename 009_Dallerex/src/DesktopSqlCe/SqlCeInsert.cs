using System;

namespace Dallerex.DesktopSqlCe
{
    /// <summary>
    /// Inserts rows into one table through an open rowset: Open, set column values, Insert, repeat.
    /// Close or Dispose releases the rowset.
    /// </summary>
    public class SqlCeInsert : IDisposable
    {
        #region Constructors

        //
        // constructors
        //
        public SqlCeInsert(
            SqlCeDatabase dbSqlCe
            )
        {
            m_dbSqlCe = dbSqlCe;
        }

        public SqlCeInsert(SqlCeConnection connection)
        {
            m_dbSqlCe = connection.SqlCeDatabase;
        }


        #endregion

        #region destructor

        ~SqlCeInsert()
		{
            Dispose(false);
		}

        #endregion

        #region Properties and methods

        // close the rowset
        protected void Dispose(bool bDisposing)
        {
            // Both explicit disposal and the finalizer only close the rowset.
            Close();
        }

        // close the rowset
        public void Close()
        {
            //
            // dispose of the rowset.
            //
            if(m_rowset != null)
            {
                // Set to null so repeated Close calls do nothing.
                m_rowset.Dispose();
                m_rowset = null;
            }                                    
        }

        // open the rowset
        public void Open(
            string strTable
            )        
        {
            //
            // check
            //
            if(!m_dbSqlCe.IsOpen)
                throw new InvalidOperationException("Database not open.");

            //
            // create a SqlCeTable object
            //
            SqlCeTable table = new SqlCeTable(
                m_dbSqlCe, strTable);

            //
            // First close any existing rowsets
            //
            Close();

            //
            // create the values
            //
            m_rowset = table.Open();
            // Stages an empty row so SetValue can be called right after Open.
            m_rowset.PrepareRow();
        }

        // insert the row
        public void Insert()
        {
            // A false result throws an exception built from the device's error state. After a
            // success a fresh row is staged, so values for the next row can be set at once.
            if(!m_rowset.Insert())
            {
                //
                // get an exception object, and throw it
                //
                throw SqlCeException.FromDevice(m_dbSqlCe.GetPipe());
            }

            //
            // prepare another row.
            //
            m_rowset.PrepareRow();
        }

        // set the value of a column.
        public void SetValue(
            int iColumn, 
            object value)
        {
            m_rowset.SetValue(iColumn, value);    
        }                

        // set the value of a column.
        public void SetValue(
            string strColumn, 
            object value)
        {
            m_rowset.SetValue(strColumn, value);    
        }        

        #region state variables

        // m_rowset
        private SqlCeRowset     m_rowset;

        // 
        // cached db object
        //
        SqlCeDatabase           m_dbSqlCe;

        #endregion
        #endregion

        #region IDisposable Members

        /// <summary>
        /// Releases all resources used by this <see cref="SqlCeInsert"/>.
        /// </summary>
        public void Dispose()
        {
            Dispose(true);
            GC.SuppressFinalize(this);
        }

        #endregion
    }
}
