using System;
using System.Collections.Generic;
using System.Configuration;
using System.IO;
using System.Text;
using DAO.Model;
using DAO.template;
using Xunit;

namespace DAO.Tests
{
    /// <summary>
    /// Server keywords, template files and the app settings.
    /// </summary>
    public class SettingsTests
    {
        [Fact]
        public void Keywords_give_the_value_the_server_returned_or_empty()
        {
            Dictionary<string, object> values = new Dictionary<string, object>();
            values.Add("章", "第X章");
            values.Add("count", 3);
            KeyWords.dao.putData(values);
            Assert.Equal("第X章", KeyWords.dao.getValue("章"));
            Assert.Equal("3", KeyWords.dao.getValue("count"));
            Assert.Equal("", KeyWords.dao.getValue("节"));
        }

        [Fact]
        public void Template_file_is_read_as_utf8()
        {
            string path = Path.GetTempFileName();
            try
            {
                File.WriteAllText(path, "公文模板\r\n标题：{0}", new UTF8Encoding(false));
                Assert.Equal("公文模板\r\n标题：{0}", DecodeTemplate.decodeFile(path));
            }
            finally
            {
                File.Delete(path);
            }
        }

        [Fact]
        public void Settings_are_read_and_saved_in_the_config_file()
        {
            Assert.StartsWith("127.0.0.1:", ConfManager.getValByName("hostIp"));
            Assert.Null(ConfManager.getValByName("noSuchKey"));

            string value = "saved " + DateTime.Now.Ticks;
            ConfManager.setVal("confManagerTest", value);
            try
            {
                Configuration saved = ConfigurationManager.OpenExeConfiguration(ConfigurationUserLevel.None);
                Assert.Equal(value, saved.AppSettings.Settings["confManagerTest"].Value);
            }
            finally
            {
                ConfManager.setVal("confManagerTest", "");
            }
        }
    }
}
