/*
 * Wraps one SQLiteHelper over the sys.db3 file with string-built SQL for querying, bulk and single
 * inserts, updates and existence checks, and exposes a shared instance, dao. The constructor
 * creates the keypair table if absent before any other call. Values are quoted as text, with
 * single quotes doubled by Escape, while table names, column names and where conditions are
 * inserted as given.
 */
using DAO.Common;
using System;
using System.Collections.Generic;
using System.Data;
using System.Text;

namespace DAO.Model
{
    public class SQLite
    {
        /// <summary>
        /// FailIfMissing=false lets SQLite create the database file on first open instead of
        /// failing.
        /// </summary>
        private SQLiteHelper helper = new SQLiteHelper("Data Source=sys.db3;Pooling=true;FailIfMissing=false");
        public SQLite()
        {
            // key is declared Unique, so inserting a duplicate key into keypair fails.
            helper.Execute("create table if not exists keypair(key Varchar(32) Unique,value Varchar(64))");
        }

        private int Execute(string sqlstr)
        {
            return helper.Execute(sqlstr);
        }
        public DataSet GetDS(string sqlstr)
        {
            DataSet ds = null;
            try
            {
                ds = helper.GetDs(sqlstr);
            }
            catch (Exception)
            {
                ds = null;
            }
            return ds;
        }


        /// <summary>
        /// 查询
        /// </summary>
        /// <param name="tableName">表名</param>
        /// <param name="whereCondition">条件</param>
        /// <param name="fields">需要返回的列,为null时返回全部列</param>
        public DataSet SELECT(string tableName, string whereCondition, string[] fields)
        {
            if (tableName == null)
                return null;
            // Field names are joined with commas, e.g. {"key","value"} gives "key,value"; a null
            // array keeps "*" for all columns.
            string field = "*";
            if (fields != null)
            {
                field = "";
                for (int i = 0; i < fields.Length - 1; i++)
                {
                    field += fields[i] + ",";
                }
                field += fields[fields.Length - 1];
            }
            DataSet result = null;
            try
            {
                result = helper.GetDs("SELECT " + field + " FROM " + tableName + " WHERE " + whereCondition);
            }
            catch (Exception)
            {
                result = null;
            }
            return result;
        }

        private static string Escape(object value)
        {
            // Doubling single quotes keeps a value inside its quoted literal, e.g. it's becomes
            // 'it''s'.
            return Convert.ToString(value).Replace("'", "''");
        }

        /// <summary>
        /// 存储数据集
        /// </summary>
        /// <param name="ds">数据集</param>
        /// <returns>受影响的行数</returns>
        public int INSERTS(DataSet ds)
        {
            // Each table with rows becomes one statement, e.g. INSERT INTO t(a,b) SELECT '1','2'
            // UNION ALL SELECT '3','4'; the returned count sums the results of all tables.
            int result = 0;
            StringBuilder sb = new StringBuilder();
            foreach (DataTable dt in ds.Tables)
            {
                if (dt.Rows.Count == 0)
                    continue;
                sb.Clear();
                sb.Append("INSERT INTO " + dt.TableName + "(");
                foreach (DataColumn item in dt.Columns)
                {
                    sb.Append(item.ColumnName + ",");
                }
                sb.Remove(sb.Length - 1, 1);
                sb.Append(") SELECT ");
                foreach (DataRow row in dt.Rows)
                {
                    var Values = row.ItemArray;
                    for (int i = 0; i < Values.Length; i++)
                    {
                        // Every value, numbers included, is written as a quoted string literal.
                        sb.Append("'" + Escape(Values[i]) + "',");
                    }
                    sb.Remove(sb.Length - 1, 1);
                    sb.Append(" UNION ALL SELECT ");
                }
                // Removes the 18 characters of the " UNION ALL SELECT " left after the last row.
                sb.Remove(sb.Length - 18, 18);
                result += helper.Execute(sb.ToString());
            }
            return result;
        }
        public int INSERTONE(string tableName, Dictionary<string, string> data)
        {
            string field = "(";
            string val = "(";
            foreach (string key in data.Keys)
            {
                field += key + ",";
                val += "'" + Escape(data[key].ToString()) + "',";
            }
            // E.g. {key:"a", value:"b"} on keypair gives INSERT INTO keypair(key,value)
            // VALUES('a','b'); Substring drops each trailing comma.
            return helper.Execute("INSERT INTO " + tableName + field.Substring(0, field.Length - 1) + ") VALUES" + val.Substring(0, val.Length - 1) + ")");
        }

        public int UPDATEONE(string tableName, Dictionary<string, string> data, string whereCondition)
        {
            string val = "";
            foreach (string key in data.Keys)
            {
                // Builds pairs like key='a',value='b', then the last comma is trimmed before the
                // WHERE clause.
                val += key + "='" + Escape(data[key].ToString()) + "',";
            }
            return helper.Execute("UPDATE " + tableName + " SET " + val.Substring(0, val.Length - 1) + " WHERE " + whereCondition);
        }

        public bool CheckExsit(string tableName, string whereCondition)
        {
            // COUNT(*) is converted to int, so any matching row gives true.
            int result = Convert.ToInt32(helper.ExecuteScalar("SELECT COUNT(*) FROM " + tableName + " WHERE " + whereCondition));
            if (result > 0)
                return true;
            else
                return false;
        }

        /// <summary>
        /// Static readonly instance created when the class is first used, so its constructor
        /// creates keypair once for all shared callers.
        /// </summary>
        public static readonly SQLite dao = new SQLite();
    }
}
