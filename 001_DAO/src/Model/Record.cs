/*
 * Plain purchase record whose ToString builds a one-line Chinese summary.
 */
using System;

namespace DAO.Model
{
    /// <summary>
    /// 购买记录
    /// </summary>
    public class Record
    {
        //页数
        public int pageCount { get; set; }
        //时间
        public DateTime time { get; set; }
        //文档名称
        public String docName { get; set; }
        //金额
        public double money { get; set; }
        //字数
        public int charCount { get; set; }

        public override string ToString()
        {
            // Hours and minutes are not zero-padded, so 9:05 prints as 9:5; money uses the default
            // double format.
            return String.Format("文档名称:{0},页数:{1},字符数:{2},价格:{3},发生时间:{4}年{5}月{6}日 {7}:{8}",
                        docName, pageCount,charCount, money, time.Year, time.Month, time.Day,
                        time.Hour, time.Minute);
        }
    }
}
