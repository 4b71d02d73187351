using System;
using System.Collections.Generic;
using System.IO;
using System.Text;
using DAO.Model;
using Newtonsoft.Json.Linq;
using Xunit;

[assembly: CollectionBehavior(DisableTestParallelization = true)]

namespace DAO.Tests
{
    /// <summary>
    /// DAO against the running server stand-in, as the sign-in window uses it.
    /// </summary>
    public class ServerTests
    {
        private static Dictionary<string, object> SignIn(string account, string password)
        {
            Dictionary<string, string> form = new Dictionary<string, string>();
            form.Add("account", account);
            form.Add("password", password);
            Dictionary<string, object> response = HttpRequest.SendPostRequest("user/login", form);
            if ((bool)response["status"])
            {
                Dictionary<string, object> extra = (Dictionary<string, object>)response["extra"];
                UserInfo.Token = extra["token"].ToString();
                UserInfo.UserName = extra["account"].ToString();
                new UserInfo().loadFromServer(Convert.ToSingle(extra["balance"]), Convert.ToInt32(extra["type"]));
            }
            return response;
        }

        private static string Message(Dictionary<string, object> response)
        {
            return Convert.ToString(((Dictionary<string, object>)response["extra"])["message"]);
        }

        [Fact]
        public void SignIn_keeps_token_name_type_and_balance_and_refuses_an_empty_password()
        {
            using (new ServerProcess())
            {
                Assert.True((bool)SignIn("张三 & co", "pass word")["status"]);
                Assert.False(string.IsNullOrEmpty(UserInfo.Token));
                Dictionary<string, object> user = UserInfo.getUserInformation();
                Assert.Equal("张三 & co", user["account"]);
                Assert.Equal(0, user["type"]);
                Assert.Equal(0.0, user["balance"]);

                Dictionary<string, object> refused = SignIn("张三", "");
                Assert.False((bool)refused["status"]);
                Assert.NotEqual("", Message(refused));
            }
        }

        [Fact]
        public void File_download_returns_the_bytes_of_the_served_file()
        {
            using (ServerProcess server = new ServerProcess())
            {
                byte[] content = Encoding.UTF8.GetBytes("模板\r\n第一章");
                File.WriteAllBytes(Path.Combine(server.FileFolder, "template.txt"), content);
                SignIn("user", "secret");

                Assert.Equal(content, HttpRequest.sendPostRequestFile("file/downloadFile/template.txt"));
            }
        }

        [Fact]
        public void User_information_and_purchase_records_are_displayed()
        {
            using (new ServerProcess())
            {
                SignIn("reader", "secret");
                Dictionary<string, object> response = HttpRequest.SendPostRequest("user/info", null);
                Assert.True((bool)response["status"]);
                Dictionary<string, object> extra = (Dictionary<string, object>)response["extra"];
                new UserInfo().loadFromServer(Convert.ToSingle(extra["balance"]), Convert.ToInt32(extra["type"]));
                Vars.Service.FillRecords(((JArray)extra["records"]).ToObject<List<object>>());

                Dictionary<string, object> shown = new UserInfo().display();
                Assert.Equal("reader", shown["Name"]);
                Assert.Equal(0.0, shown["Balance"]);
                Assert.Equal("", shown["Records"]);

                // a paid account's records, in the shape the server sends them
                JArray records = JArray.Parse("[{docName:'报告.docx',pageCount:3,charCount:1200,money:1.5,date:1700000000}]");
                Vars.Service.FillRecords(records.ToObject<List<object>>());
                DateTime time = Common.Utils.Service.UnixTimeToDateTime(1700000000);
                Assert.Equal(string.Format("文档名称:报告.docx,页数:3,字符数:1200,价格:1.5,发生时间:{0}年{1}月{2}日 {3}:{4}\r\n",
                    time.Year, time.Month, time.Day, time.Hour, time.Minute), new UserInfo().display()["Records"]);
            }
        }

        [Fact]
        public void Requests_that_fail_give_status_false_with_a_message()
        {
            Dictionary<string, object> response;
            using (new ServerProcess())
            {
                response = HttpRequest.SendPostRequest("no/such/service", null);
                Assert.False((bool)response["status"]);
                Assert.StartsWith("网络服务异常", Message(response));
            }

            response = SignIn("user", "secret");
            Assert.False((bool)response["status"]);
            Assert.StartsWith("网络服务异常", Message(response));
        }
    }
}
