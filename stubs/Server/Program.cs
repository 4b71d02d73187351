// Stand-in for the sign-in, billing and licence server that DAO (001_DAO) talks to. There is no such server here:
// this small console program listens on http://127.0.0.1:{port}/client/ and answers DAO's form posts
// (application/x-www-form-urlencoded, always with a token field) in DAO's JSON shape {"status": bool, "extra": {...}}.
// Services, settings and start: stubs/README.md, section "## Server".
//   user/login                 account + password, both non-empty: a new token for that account; else refused
//   user/info                  the signed-in account (by token): type, balance and purchase records (unpaid: 0, 0, none)
//   file/downloadFile/{name}   the bytes of {name} in the folder of the setting fileFolder (signed-in token only)
//   license/*, authorization/*, rule/*   always refused
using System;
using System.Collections.Generic;
using System.Configuration;
using System.IO;
using System.Net;
using System.Text;
using Newtonsoft.Json;

namespace Server
{
    public class Program
    {
        /// <summary>An account as the server keeps it: what it has paid and bought.</summary>
        private class Account
        {
            public string Name;
            // unpaid: no service here sells or charges, so an account stays at type 0 and balance 0
            public int Type = 0;
            public double Balance = 0;
            public List<Dictionary<string, object>> Records = new List<Dictionary<string, object>>();
        }

        private readonly Dictionary<string, Account> accounts = new Dictionary<string, Account>();
        private readonly Dictionary<string, Account> tokens = new Dictionary<string, Account>();
        private readonly string fileFolder;

        public Program(string fileFolder)
        {
            this.fileFolder = fileFolder;
        }

        /// <summary>Server.exe [--port N] [--files DIR]: the arguments override the settings port and fileFolder.</summary>
        public static int Main(string[] args)
        {
            string port = ConfigurationManager.AppSettings["port"];
            string folder = ConfigurationManager.AppSettings["fileFolder"];
            for (int i = 0; i + 1 < args.Length; i += 2)
            {
                if (args[i] == "--port")
                    port = args[i + 1];
                else if (args[i] == "--files")
                    folder = args[i + 1];
            }
            folder = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, folder ?? "files");

            HttpListener listener = new HttpListener();
            listener.Prefixes.Add("http://127.0.0.1:" + port + "/client/");
            listener.Start();
            Console.WriteLine("listening on http://127.0.0.1:" + port + "/client/, files from " + folder);
            Console.Out.Flush();

            Program server = new Program(folder);
            while (listener.IsListening)
            {
                HttpListenerContext context = listener.GetContext();
                try
                {
                    server.Answer(context);
                }
                catch (Exception ex)
                {
                    Console.Error.WriteLine(ex);
                }
                finally
                {
                    context.Response.Close();
                }
            }
            return 0;
        }

        private void Answer(HttpListenerContext context)
        {
            string service = context.Request.Url.AbsolutePath.Substring("/client/".Length);
            Dictionary<string, string> form = ReadForm(context.Request);
            string token;
            form.TryGetValue("token", out token);
            Console.WriteLine(context.Request.HttpMethod + " " + service);

            if (service == "user/login")
            {
                string account, password;
                form.TryGetValue("account", out account);
                form.TryGetValue("password", out password);
                if (string.IsNullOrEmpty(account) || string.IsNullOrEmpty(password))
                {
                    WriteJson(context, 200, Refusal("账号和密码不能为空"));
                    return;
                }
                Account user;
                if (!accounts.TryGetValue(account, out user))
                {
                    user = new Account { Name = account };
                    accounts.Add(account, user);
                }
                string newToken = Guid.NewGuid().ToString("N");
                tokens[newToken] = user;
                Dictionary<string, object> extra = Describe(user);
                extra.Add("token", newToken);
                WriteJson(context, 200, Answer(true, extra));
            }
            else if (service == "user/info")
            {
                Account user = SignedIn(token);
                if (user == null)
                {
                    WriteJson(context, 200, Refusal("未登录"));
                    return;
                }
                Dictionary<string, object> extra = Describe(user);
                extra.Add("records", user.Records);
                WriteJson(context, 200, Answer(true, extra));
            }
            else if (service.StartsWith("file/downloadFile/"))
            {
                string name = service.Substring("file/downloadFile/".Length);
                string path = Path.Combine(fileFolder, name);
                if (SignedIn(token) == null)
                {
                    WriteJson(context, 403, Refusal("未登录"));
                }
                else if (name.Length == 0 || name.Contains("..") || !File.Exists(path))
                {
                    WriteJson(context, 404, Refusal("文件不存在: " + name));
                }
                else
                {
                    byte[] content = File.ReadAllBytes(path);
                    context.Response.ContentType = "application/octet-stream";
                    context.Response.ContentLength64 = content.Length;
                    context.Response.OutputStream.Write(content, 0, content.Length);
                }
            }
            else if (service.StartsWith("license/") || service.StartsWith("authorization/") || service.StartsWith("rule/"))
            {
                WriteJson(context, 200, Refusal("未授权"));
            }
            else
            {
                WriteJson(context, 404, Refusal("没有此服务: " + service));
            }
        }

        private Account SignedIn(string token)
        {
            Account user = null;
            if (token != null)
                tokens.TryGetValue(token, out user);
            return user;
        }

        private static Dictionary<string, object> Describe(Account user)
        {
            Dictionary<string, object> extra = new Dictionary<string, object>();
            extra.Add("account", user.Name);
            extra.Add("type", user.Type);
            extra.Add("balance", user.Balance);
            return extra;
        }

        private static Dictionary<string, object> Answer(bool status, Dictionary<string, object> extra)
        {
            Dictionary<string, object> response = new Dictionary<string, object>();
            response.Add("status", status);
            response.Add("extra", extra);
            return response;
        }

        private static Dictionary<string, object> Refusal(string message)
        {
            Dictionary<string, object> extra = new Dictionary<string, object>();
            extra.Add("message", message);
            return Answer(false, extra);
        }

        /// <summary>The form body: name=value pairs joined by &amp;, values percent-encoded UTF-8 (DAO's Utils.UrlEncode).</summary>
        private static Dictionary<string, string> ReadForm(HttpListenerRequest request)
        {
            Dictionary<string, string> form = new Dictionary<string, string>();
            string body;
            using (StreamReader reader = new StreamReader(request.InputStream, Encoding.UTF8))
            {
                body = reader.ReadToEnd().Trim();
            }
            foreach (string pair in body.Split('&'))
            {
                int equals = pair.IndexOf('=');
                if (equals > 0)
                    form[pair.Substring(0, equals)] = Uri.UnescapeDataString(pair.Substring(equals + 1));
            }
            return form;
        }

        private static void WriteJson(HttpListenerContext context, int statusCode, Dictionary<string, object> response)
        {
            byte[] content = Encoding.UTF8.GetBytes(JsonConvert.SerializeObject(response));
            context.Response.StatusCode = statusCode;
            context.Response.ContentType = "application/json; charset=utf-8";
            context.Response.ContentLength64 = content.Length;
            context.Response.OutputStream.Write(content, 0, content.Length);
        }
    }
}
