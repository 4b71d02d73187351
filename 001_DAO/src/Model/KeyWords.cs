/*
 * Holds a dictionary handed to putData on the shared dao instance and looks up its entries as
 * strings.
 */
using System.Collections.Generic;

namespace DAO.Model
{
    /// <summary>
    /// 接受文件响应数据 
    /// </summary>
    public class KeyWords
    {
        public static readonly KeyWords dao = new KeyWords();
        private Dictionary<string, object> values = null; 

        public void  putData(Dictionary<string, object> vals)
        {
            values = vals; 

        }


        /// <summary>
        /// 获取相应关键词
        /// </summary>
        /// <param name="key"></param>
        /// <returns></returns>
        public string getValue(string key)
        {
            object res;
            string val = ""; 
            // putData must have been called first; a missing key or a null value yields an empty
            // string.
            values.TryGetValue(key, out res);
            if (res != null)
            {
                val = res.ToString(); 
            }
            return val;
        }
    }
}
