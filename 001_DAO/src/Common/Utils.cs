/*
 * Shared helpers reached through the static Service instance: percent-encoding of form values,
 * reshaping of a server JSON reply into a status flag plus a flat extra dictionary, and conversion
 * of Unix seconds to a local DateTime. HttpRequest uses the encoding and the reply reshaping, and
 * Vars uses the time conversion.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Text;
using Newtonsoft.Json;
using Newtonsoft.Json.Linq;

namespace DAO.Common
{
    public class Utils
    {

        public static Utils Service = new Utils(); 

        #region
        //URL编码
        public String UrlEncode(String source)
        {
            if (source == null)
                return "";
            StringBuilder builder = new StringBuilder();
            byte[] bytes = Encoding.UTF8.GetBytes(source);
            // Every UTF-8 byte is escaped, letters and digits included, in lowercase hex padded to
            // two digits, so "a é" becomes "%61%20%c3%a9".
            foreach (int c in bytes)
            {
                builder.Append("%" + Convert.ToString(c, 16).PadLeft(2, '0'));
            }
            return builder.ToString();
        }
        #region 提取response 还是 response
        public Dictionary<String, Object> ExtraResponse(Dictionary<String, Object> reponse)
        {
            Dictionary<String, Object> extra = new Dictionary<string, object>();
            bool status = false;
            if (reponse == null)
            {
                extra.Add("message", "服务器无响应");
            }
            else
            {
                object res = null;
                reponse.TryGetValue("status", out res);
                // A missing status leaves the result false; Convert.ToBoolean accepts a JSON
                // boolean or the strings "true" and "false".
                if (res != null)
                {
                    status = Convert.ToBoolean(res);
                }

                res = null;
                reponse.TryGetValue("extra", out res);
                if (res != null)
                {
                    try
                    {
                        // If extra is not a JSON object, ja is null, the loop throws, and the
                        // catch records the error under message instead; each property value is
                        // kept as its JToken.
                        JObject ja = res as JObject;
                        Dictionary<string, object> ret = new Dictionary<string, object>();

                        foreach (JToken item in ja.Root)
                        {
                            var pro = (JProperty)item;
                            extra.Add(pro.Name.ToString(), pro.Value);

                        }
                    }
                    catch (Exception e)
                    {
                        extra.Add("message", "解析服务器返回出错;" + e.Message);
                    }
                }
            }

            Dictionary<string, object> response = new Dictionary<string, object>();
            response.Add("status", status);
            response.Add("extra", extra);
            return response;
        }
        #endregion

        #region
        ///<summary>   
        ///  Unix时间转换为Datetime时间   
        ///</summary>   
        ///<param name="unixTime">Unix时间戳格式</param>   
        ///<returns>C#格式时间</returns>   
        public DateTime UnixTimeToDateTime(int unixTime)
        {
            DateTime dtStart = TimeZone.CurrentTimeZone.ToLocalTime(new DateTime(1970, 1, 1));
            // The long literal makes the multiplication 64-bit so that large timestamps do not
            // overflow int; one second is 10,000,000 ticks, so 3600 adds one hour to the
            // local-time epoch.
            long lTime = unixTime * 10000000L;
            TimeSpan toNow = new TimeSpan(lTime);
            return dtStart.Add(toNow);
        }
        #endregion

        #endregion
    }
}
