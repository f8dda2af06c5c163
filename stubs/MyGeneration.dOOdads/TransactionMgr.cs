// Working replacement of the MyGeneration dOOdads runtime, written from the project's call sites:
// one transaction per thread (nesting counted) that every load and Save on that thread joins.
using System.Data;

namespace MyGeneration.dOOdads
{
    /// <summary>
    /// Nested BeginTransaction calls only raise the depth. The outermost opens the connection, and
    /// either the outermost commit or any rollback closes it.
    /// </summary>
    public class TransactionMgr
    {
        [System.ThreadStatic] private static TransactionMgr _thread;
        private int _level;
        internal IDbConnection Connection;
        internal IDbTransaction Transaction;

        public static TransactionMgr ThreadTransactionMgr()
        {
            return _thread ?? (_thread = new TransactionMgr());
        }

        public static void ThreadTransactionMgrReset()
        {
            if (_thread != null) _thread.RollbackTransaction();
            _thread = null;
        }

        internal static TransactionMgr Active { get { return _thread != null && _thread.Transaction != null ? _thread : null; } }

        public void BeginTransaction()
        {
            if (_level++ > 0) return;
            Connection = Db.Open();
            Transaction = Connection.BeginTransaction();
        }

        public void CommitTransaction()
        {
            if (--_level > 0) return;
            Transaction.Commit();
            Close();
        }

        public void RollbackTransaction()
        {
            _level = 0;
            if (Transaction == null) return;
            Transaction.Rollback();
            Close();
        }

        private void Close()
        {
            Connection.Close();
            Transaction = null;
            Connection = null;
        }
    }
}
