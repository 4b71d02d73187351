/*
 * Sends form-encoded POST requests to the configured host's /client/ path, sharing one static
 * CookieContainer so that cookies set by the server carry over to every later call.
 * SendPostRequest always returns a dictionary with status and extra, passing the JSON reply
 * through Utils.Service.ExtraResponse and turning any exception into status false with a message.
 * sendPostRequestFile instead posts the token and returns the raw response bytes, letting
 * exceptions reach its caller. The base URL is fixed when the class is first used, so hostIp must
 * be readable from ConfManager by then.
 */
using DAO.Common;
using Newtonsoft.Json;
using System;
using System.Collections.Generic;
using System.IO;
using System.Net;
using System.Text;
using DAO.Model;

namespace DAO
{
    using System.Net.Cache;

    public static class HttpRequest
    {
        private static int timeOut = 30000;
        private static String connec_url = "http://"+ConfManager.getValByName("hostIp") + "/client/";

        private static CookieContainer cookies = new CookieContainer();

        /// <summary>
        /// 以POST方式提交请求
        /// </summary>
        /// <param name="url">web请求</param>
        /// <param name="parameters">参数Map，请求的表单数据</param>
        /// <param name="timeout">连接超时时间设置</param>
        /// <returns></returns>
        private static HttpWebResponse CreatePostHttpResponse(string url, IDictionary<string, string> parameters, int timeout)
        {
            // This sets the process-wide default cache policy, which affects every HttpWebRequest
            // created afterwards and not only this one; the request itself then gets
            // NoCacheNoStore.
            System.Net.Cache.HttpRequestCachePolicy noCachePolicy = new System.Net.Cache.HttpRequestCachePolicy(System.Net.Cache.HttpRequestCacheLevel.Default);
            HttpWebRequest.DefaultCachePolicy = noCachePolicy;

            HttpWebRequest request = null;

            request = WebRequest.Create(url) as HttpWebRequest;
            //设置请求缓存
            System.Net.Cache.HttpRequestCachePolicy cachePolicy = new System.Net.Cache.HttpRequestCachePolicy(System.Net.Cache.HttpRequestCacheLevel.NoCacheNoStore);
            request.CachePolicy = cachePolicy;
            request.CookieContainer = cookies;
            HttpWebRequest.DefaultCachePolicy = noCachePolicy;

            request.Method = "POST";
            request.ContentType = "application/x-www-form-urlencoded";
            request.Timeout = timeout;
            //如果需要POST数据  
            StringBuilder buffer = new StringBuilder();
            if (!(parameters == null || parameters.Count == 0))
            {
                foreach (string key in parameters.Keys)
                {
                    // Each pair ends with & because the token pair is always appended last, and
                    // keys are sent unencoded; with {page:"1"} and a token of ab the body is
                    // "page=%31&token=%61%62".
                    buffer.AppendFormat("{0}={1}&", key, Utils.Service.UrlEncode(parameters[key]));
                }
            }
            // When no token has been stored yet, a fixed fallback string is sent in its place, so
            // the token field is always present.
            buffer.AppendFormat("{0}={1}", "token", Utils.Service.UrlEncode(UserInfo.Token == null ? "telvanix" : UserInfo.Token));

            byte[] databf = Encoding.UTF8.GetBytes(buffer.ToString());
            using (Stream stream = request.GetRequestStream())
            {
                stream.Write(databf, 0, databf.Length);
            }
            string[] values = request.Headers.GetValues("Content-Type");

            // GetResponse throws WebException for a failed connection, a timeout or an HTTP error
            // status, and SendPostRequest catches it.
            return request.GetResponse() as HttpWebResponse;
        }



        /// <summary>
        /// 普通的 post请求 
        /// </summary>
        /// <param name="serviceName">要请求的服务名称，不含域名和 /client/ 前缀</param>
        /// <param name="dict">需要传递的参数</param>
        /// <returns></returns>
        public static Dictionary<String, object> SendPostRequest(String serviceName, IDictionary<String, String> dict)
        {
            HttpWebResponse webResponse = null;
            string msg = null;

            try
            {

                webResponse = CreatePostHttpResponse(connec_url + serviceName, dict, timeOut);
                using (StreamReader reader = new StreamReader(webResponse.GetResponseStream(), Encoding.GetEncoding("utf-8")))
                {
                    // Newtonsoft leaves nested JSON objects as JObject values, which is the form
                    // ExtraResponse expects for extra; a body of JSON null reaches it as null and
                    // comes back as the no-response message.
                    return Utils.Service.ExtraResponse((Dictionary<string, object>)JsonConvert.DeserializeObject(reader.ReadToEnd(),
                        typeof(Dictionary<string, object>)));
                }
            }
            catch (ArgumentNullException e)
            {
                msg = "后台服务异常:" + e.Message;
            }
            catch (JsonReaderException javaEx)
            {
                msg = "后台服务异常:" + javaEx.Message;
            }
            catch (WebException webEx)
            {
                // Only WebException gets this network prefix; every other exception shares the
                // backend-error prefix.
                msg = "网络服务异常：" + webEx.Message;
            }
            catch (Exception ex)
            {
                msg = "后台服务异常:" + ex.Message;
            }
            finally
            {
                if (webResponse != null)
                {
                    webResponse.Close();
                }
            }
            // Reached only after an exception; the shape matches ExtraResponse's output, so
            // callers handle both results the same way.
            Dictionary<string, object> res = new Dictionary<string, object>();
            res.Add("status", false);
            Dictionary<string, object> extra = new Dictionary<string, object>();
            extra.Add("message", msg);
            res.Add("extra", extra);
            return res;

        }
        /// <summary>
        /// sendPostRequest('/client/file/downloadFile')
        /// </summary>
        /// <param name="serviceName"></param>
        /// <returns></returns>
        public static byte[] sendPostRequestFile(String serviceName)
        {
            MemoryStream tempMS = new MemoryStream();
            HttpWebRequest webRequest = (HttpWebRequest)WebRequest.Create(connec_url + serviceName);
            webRequest.CookieContainer = cookies;
            webRequest.KeepAlive = false;
            webRequest.Method = "POST";
            webRequest.Timeout = timeOut;
            webRequest.ContentType = "application/x-www-form-urlencoded";

            // Unlike the other POST path, these values are written without URL encoding.
            Dictionary<String, String> dict = UserInfo.getUserAuthData();

            foreach (string key in dict.Keys)
            {
                byte[] buff1 = Encoding.UTF8.GetBytes(string.Format("{0}={1}&", key, dict[key]));
                tempMS.Write(buff1, 0, buff1.Length);
            }
            // Millisecond is the 0–999 part of the current second, not a full timestamp; the body
            // ends with CRLF, and ContentLength is taken from the buffered length.
            string strparam = "time=" + DateTime.Now.Millisecond + "\r\n";
            byte[] buff = Encoding.UTF8.GetBytes(strparam);
            tempMS.Write(buff, 0, buff.Length);
            webRequest.ContentLength = tempMS.Length;
            Stream requsestream = webRequest.GetRequestStream();
            tempMS.Position = 0;
            byte[] tempBuffer = new byte[tempMS.Length];
            tempMS.Read(tempBuffer, 0, tempBuffer.Length);
            requsestream.Write(tempBuffer, 0, tempBuffer.Length);
            requsestream.Close();
            WebResponse webResponse = webRequest.GetResponse();
            Stream stream = webResponse.GetResponseStream();

            // The same MemoryStream is reset and reused to collect the response, which is read in
            // 200 KB chunks until Read returns 0.
            tempMS.Position = 0;
            tempMS.SetLength(0);
            byte[] buffer = new byte[204800];
            int i = 0;
            while ((i = stream.Read(buffer, 0, buffer.Length)) > 0)
            {
                tempMS.Write(buffer, 0, i);
            }
            byte[] content = tempMS.ToArray();
            tempMS.Close();
            stream.Close();
            return content;
        }

    }
}
