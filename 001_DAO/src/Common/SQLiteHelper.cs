using System.Data;
using System.Data.SQLite;

namespace DAO.Common
{
    /// <summary>
    /// SQLite 数据库访问 (System.Data.SQLite)
    /// </summary>
    public class SQLiteHelper
    {
        private string connectionString;

        public SQLiteHelper(string connStr)
        {
            connectionString = connStr;
        }

        /// <summary>
        /// 执行SQL语句
        /// </summary>
        /// <returns>受影响的行数</returns>
        public int Execute(string sqlstr)
        {
            using (SQLiteConnection conn = new SQLiteConnection(connectionString))
            using (SQLiteCommand cmd = new SQLiteCommand(sqlstr, conn))
            {
                conn.Open();
                return cmd.ExecuteNonQuery();
            }
        }

        /// <summary>
        /// 查询,返回数据集
        /// </summary>
        public DataSet GetDs(string sqlstr)
        {
            using (SQLiteConnection conn = new SQLiteConnection(connectionString))
            using (SQLiteDataAdapter adapter = new SQLiteDataAdapter(sqlstr, conn))
            {
                DataSet ds = new DataSet();
                adapter.Fill(ds);
                return ds;
            }
        }

        /// <summary>
        /// 查询,返回第一行第一列
        /// </summary>
        public object ExecuteScalar(string sqlstr)
        {
            using (SQLiteConnection conn = new SQLiteConnection(connectionString))
            using (SQLiteCommand cmd = new SQLiteCommand(sqlstr, conn))
            {
                conn.Open();
                return cmd.ExecuteScalar();
            }
        }
    }
}
