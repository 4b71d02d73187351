/*
 * Keeps purchase records in the shared Service instance, filling them from JSON objects and
 * rendering them as text.
 */
using System;
using System.Collections.Generic;
using DAO.Common;
using Newtonsoft.Json.Linq;
using System.Management;

namespace DAO.Model
{
    /// <summary>
    /// 数据
    /// </summary>
    public class Vars
    {
        public static Vars Service = new Vars(); 
        //购买数据
        private List<Record> records = new List<Record>();
        
 
        public void FillRecords(List<object> data)
        {
            // Each element must be a JObject with docName, pageCount, charCount, money and date in
            // Unix seconds; records are appended, so filling twice keeps both batches.
            foreach (object element in data)
            {
                JObject obj = element as JObject;
                Record record = new Record();
                record.docName = obj["docName"].ToString();
                record.pageCount = Convert.ToInt32(obj["pageCount"]);
                record.charCount = Convert.ToInt32(obj["charCount"]);
                record.money = Convert.ToDouble(obj["money"]);
                record.time = Utils.Service.UnixTimeToDateTime(Convert.ToInt32(obj["date"]));

                records.Add(record);

            }
        }


        public string RecordsDisplay()
        {
            string str = "";
            foreach (var item in records)
            {
                // Each record is followed by CRLF, the last one included.
                str += item.ToString() + "\r\n";
            }

            return str;
        }
    }
}
