/*
 * Reads and writes appSettings values of the executable's configuration file; setVal saves the
 * file and refreshes the cached section so later reads see the new value.
 */
using System.Configuration;

namespace DAO
{
    public class ConfManager
    {
        public static string getValByName(string key)
        {
            string result;
            try
            {
                // A missing key gives null here, and a configuration read error is also turned
                // into null.
                result = ConfigurationManager.AppSettings[key];
            }
            catch (ConfigurationErrorsException)
            {
                result = null;
            }
            return result;
        }

        public static void setVal(string key, string val)
        {
            var configuration = ConfigurationManager.OpenExeConfiguration(ConfigurationUserLevel.None);
            configuration.AppSettings.Settings[key].Value = val;
            configuration.Save();

            ConfigurationManager.RefreshSection("appSettings");
        }
    }
}
