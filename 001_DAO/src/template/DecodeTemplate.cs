/*
 * Returns the whole content of the file at the given path, read as UTF-8 text.
 */
using DAO.Model;
using System.IO;
using System.Text;

namespace DAO.template
{
    public class DecodeTemplate
    {
        public static string decodeFile(string filePath) {
            StreamReader sr = new StreamReader(filePath,Encoding.UTF8);
            string  line= sr.ReadToEnd() as string ;
            return line;
        }
    }
}
