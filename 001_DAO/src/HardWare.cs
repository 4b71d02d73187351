using System;
using System.IO;
using System.Management;

namespace DAO
{
    /// <summary>
    /// 本机硬件标识 (机器码)
    /// </summary>
    public class HardWare
    {
        /// <summary>
        /// 取本机标识: Windows 下为处理器ID, Linux 下为 machine-id, 都取不到时为计算机名
        /// </summary>
        public static string Value()
        {
            string id = null;
            if (Environment.OSVersion.Platform == PlatformID.Unix)
            {
                foreach (string path in new string[] { "/etc/machine-id", "/var/lib/dbus/machine-id" })
                {
                    if (File.Exists(path))
                    {
                        id = File.ReadAllText(path).Trim();
                        break;
                    }
                }
            }
            else
            {
                try
                {
                    using (ManagementObjectSearcher searcher = new ManagementObjectSearcher("SELECT ProcessorId FROM Win32_Processor"))
                    {
                        foreach (ManagementObject mo in searcher.Get())
                        {
                            id = Convert.ToString(mo["ProcessorId"]);
                            break;
                        }
                    }
                }
                catch (Exception)
                {
                    id = null;
                }
            }
            if (string.IsNullOrEmpty(id))
            {
                id = Environment.MachineName;
            }
            return id.ToUpper();
        }
    }
}
