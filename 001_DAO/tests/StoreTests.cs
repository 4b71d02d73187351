using System.Collections.Generic;
using System.Data;
using DAO.Model;
using Xunit;

namespace DAO.Tests
{
    /// <summary>
    /// The local key/value store keypair in sys.db3 (working folder), through SQLite.dao.
    /// </summary>
    public class StoreTests
    {
        private static string Value(string key)
        {
            DataSet ds = SQLite.dao.SELECT("keypair", "key='" + key + "'", new string[] { "value" });
            return ds.Tables[0].Rows.Count == 0 ? null : (string)ds.Tables[0].Rows[0]["value"];
        }

        [Fact]
        public void Insert_update_select_and_exists_keep_values_with_quotes()
        {
            SQLite.dao.GetDS("delete from keypair where key in ('lastUser','theme','font')");
            Dictionary<string, string> data = new Dictionary<string, string>();
            data.Add("key", "lastUser");
            data.Add("value", "O'Brien");
            Assert.Equal(1, SQLite.dao.INSERTONE("keypair", data));
            Assert.True(SQLite.dao.CheckExsit("keypair", "key='lastUser'"));
            Assert.Equal("O'Brien", Value("lastUser"));

            Dictionary<string, string> update = new Dictionary<string, string>();
            update.Add("value", "张三's");
            Assert.Equal(1, SQLite.dao.UPDATEONE("keypair", update, "key='lastUser'"));
            Assert.Equal("张三's", Value("lastUser"));

            DataTable rows = new DataTable("keypair");
            rows.Columns.Add("key");
            rows.Columns.Add("value");
            rows.Rows.Add("theme", "dark");
            rows.Rows.Add("font", "宋体 'bold'");
            DataTable none = rows.Clone();
            none.TableName = "keypair_none";
            DataSet ds = new DataSet();
            ds.Tables.Add(none);
            ds.Tables.Add(rows);
            Assert.Equal(2, SQLite.dao.INSERTS(ds));
            Assert.Equal("宋体 'bold'", Value("font"));
            Assert.Equal(3, SQLite.dao.GetDS("select * from keypair where key in ('lastUser','theme','font')").Tables[0].Rows.Count);
            Assert.False(SQLite.dao.CheckExsit("keypair", "key='none'"));
        }

        [Fact]
        public void Failed_queries_give_null()
        {
            Assert.Null(SQLite.dao.SELECT("missing_table", "1=1", null));
            Assert.Null(SQLite.dao.SELECT(null, "1=1", null));
            Assert.Null(SQLite.dao.GetDS("select from"));
        }
    }
}
