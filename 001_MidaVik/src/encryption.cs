using System;
using System.Text;

namespace MidaVik
{
    /// <summary>
    /// The licence server sends the registration fields base64-encoded (UTF-8 text).
    /// </summary>
    static class encryption
    {
        public static string decrypt(string s)
        {
            return string.IsNullOrEmpty(s) ? string.Empty : Encoding.UTF8.GetString(Convert.FromBase64String(s));
        }
    }
}
