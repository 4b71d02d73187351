/*
 * Keeps the current user's name, token, auth code, account type and balance in static fields, so
 * every part of the program sees one shared user. HttpRequest reads Token when posting, and the
 * dictionary helpers package these fields for requests and display.
 */
using System;
using System.Collections.Generic;

namespace DAO.Model
{
    /// <summary>
    /// userData singleton
    /// </summary>
    public class UserInfo
    {
        private static string userName;
        private static string token;
        /// <summary>
        /// Set from HardWare.Value() when the class is first touched, and replaceable through
        /// AuthCode.
        /// </summary>
        private static string authCode = HardWare.Value();
        private static int type;
        private static double balance;

        public static string UserName
        {
            get { return userName; }
            set { userName = value; }
        }

        public static string Token
        {
            get { return token; }
            set { token = value; }
        }

        public static string AuthCode
        {
            get { return authCode; }
            set { authCode = value; }
        }

        public static int Type
        {
            get { return type; }
            set { type = value; }
        }

        public static double Balance
        {
            get { return balance; }
            set { balance = value; }
        }

        /// <summary>
        /// 获取最新的用户信息余额、类型
        /// </summary>
        public void loadFromServer( float balanceRe,  int typeRe)
        {
            // Although this is an instance method, it writes the static fields, so any instance
            // updates the shared user; the float balance widens to double.
            balance = balanceRe;
            type = typeRe;

        }

        public static Dictionary<string, string> getUserAuthData()
        {
            Dictionary<string, string> authData = new Dictionary<string, string>();
            // Only the token is included; if no token is set, the entry holds null.
            authData.Add("token", token);
            return authData;
        }
        
        public static Dictionary<string, object> getUserInformation()
        {
            Dictionary<string, object> user = new Dictionary<string, object>();
            user.Add("account", userName);
            user.Add("balance", balance);
            user.Add("type", type);
            return user;
        }


        public Dictionary<string, object> display()
        {
            Dictionary<string, object> infos = new Dictionary<string, object>(); 
            infos.Add("Name", userName);
            infos.Add("Balance",balance);
            // Records come from the shared Vars instance, already formatted as text.
            infos.Add("Records", Vars.Service.RecordsDisplay());
            return infos;
        }
        
    }
}
