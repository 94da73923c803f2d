/*
 * Talks to an HTTP server on port 8080 whose host is the static server field. setServer must set
 * that host before credit, loginURL or send_sms build their URLs. Each request puts its parameters
 * in the query string and POSTs a fixed form body. credit and loginURL parse the reply as
 * '&'-separated key=value pairs, while send_sms discards its reply. The date helpers convert
 * between "dd/MM/yyyy" text and "yyyyMMdd..." stamps, storing converted dates in a property
 * instance.
 */
using System;
using System.Data.Odbc;
using System.IO;
using System.Net;

namespace zennora
{
    public class designDetail
    {
        
        /// <summary>
        /// Static, so one host is shared by every instance. It stays null until setServer runs, and
        /// a null host concatenates as empty text in the URLs.
        /// </summary>
        public static String server = null;
        public OdbcDataReader dr;
        public OdbcDataReader OdbcReader;
        
        /// <summary>
        /// Holds what change_fromdate and change_todate produce, separately for each designDetail
        /// instance.
        /// </summary>
        property prop = new property();
        public designDetail(Int32 Age)
        {
            
        }
        public designDetail() : this(10)
        {
            
        }
           public void setServer(String address)
        {
            server=address;
           
        }
        /// <summary>
        /// Sends the login request and returns the values of the reply's first five key=value pairs
        /// in the order 0, 1, 2, 4, 3. Example: the reply "a=1&amp;b=2&amp;c=3&amp;d=4&amp;e=5"
        /// returns "1&amp;2&amp;3&amp;5&amp;4". Fewer than five pairs, or a pair without '=',
        /// throws IndexOutOfRangeException. Network failures raise WebException. None of these are
        /// caught here.
        /// </summary>
        public String credit(String user, String pass)
        {

            #region

            String post = "where=46038";
            String reqString = "";

            reqString = "http://" + server + ":8080/server/login/?login=" + Uri.EscapeDataString(user) + "&password=" + Uri.EscapeDataString(pass);
            HttpWebRequest req = (HttpWebRequest)WebRequest.Create(reqString);
            req.Method = "POST";
            // ContentLength counts characters. That equals the byte count because the body is
            // ASCII, which the writer's UTF-8 encoding stores as one byte per character.
            req.ContentLength = post.Length;
            req.ContentType = "application/x-www-form-urlencoded";
            System.IO.StreamWriter sw = new System.IO.StreamWriter(req.GetRequestStream());
            sw.Write(post);
            sw.Flush();
            sw.Close();
            HttpWebResponse res = (HttpWebResponse)req.GetResponse();
            System.IO.StreamReader sr = new System.IO.StreamReader(res.GetResponseStream());
            String reply = sr.ReadToEnd();

          
            string[] cred = reply.Split('&');

           
            String fcon = null;
            String fcon1 = null;
            String fcon2 = null;
            String fcon3 = null;
            String fcon4 = null;

            //spliting on the basis of & symbol

            fcon = cred[0];

            fcon1 = cred[1];

            fcon2 = cred[2];

            fcon3 = cred[4];

            fcon4 = cred[3];

           
            //Spliting data based on = symbol


            fcon = fcon.Split('=')[1];

            fcon1 = fcon1.Split('=')[1];

            fcon2 = fcon2.Split('=')[1];

            fcon3 = fcon3.Split('=')[1];

            fcon4 = fcon4.Split('=')[1];



            sr.Close();
            req.Abort();
            return fcon + "&" + fcon1 + "&" + fcon2 + "&" + fcon3 + "&" + fcon4;

            #endregion

           
        }
        /// <summary>
        /// Sends the same request as credit but returns only the value of the first pair. Example:
        /// the reply "a=1&amp;b=2" returns "1". A first pair without '=' throws.
        /// </summary>
        public String loginURL(String user, String pass)
        {
            String post = "where=46038";
            String reqString = "";

            reqString = "http://" + server + ":8080/server/login/?login=" + Uri.EscapeDataString(user) + "&password=" + Uri.EscapeDataString(pass);
            HttpWebRequest req = (HttpWebRequest)WebRequest.Create(reqString);
            req.Method = "POST";
            req.ContentLength = post.Length;
            req.ContentType = "application/x-www-form-urlencoded";
            System.IO.StreamWriter sw = new System.IO.StreamWriter(req.GetRequestStream());
            sw.Write(post);
            sw.Flush();
            sw.Close();
            HttpWebResponse res = (HttpWebResponse)req.GetResponse();
            System.IO.StreamReader sr = new System.IO.StreamReader(res.GetResponseStream());
            String reply = sr.ReadToEnd();
         
            string[] cred = reply.Split('&');

            //spliting on the basis of & symbol

            String fcon = null;
            String status = null;
     

            fcon = cred[0];
            status = fcon.Split('=')[1];
         
            sr.Close();
            req.Abort();
            return status;
        }
        /// <summary>
        /// Joins the slash-separated parts in reverse with no separator, so "dd/MM/yyyy" becomes
        /// "yyyyMMdd". Input with fewer than three parts throws.
        /// </summary>
        public String change_fromdate(String date)
        {
            String[] parts = date.Split('/');
            prop.FromDate = parts[2] + parts[1] + parts[0];
            return prop.FromDate;
        }

        /// <summary>
        /// Same reordering as change_fromdate, but stored in prop.Todate.
        /// </summary>
        public String change_todate(String date)
        {
            String[] parts = date.Split('/');
            prop.Todate = parts[2] + parts[1] + parts[0];
            return prop.Todate;
        }

        /// <summary>
        /// Every value except clientid and tmstamp is URL-escaped. A tmstamp of "N" leaves the
        /// tmstamp parameter out. The reply is read and ignored, so only an exception signals
        /// failure.
        /// </summary>
        public void send_sms(string userName, string pass, string clientid, string receiver, string message, string msgtype, string sender, string tmstamp)
        {
            string reqString = null;
            userName = Uri.EscapeDataString(userName);
            pass = Uri.EscapeDataString(pass);
            receiver = Uri.EscapeDataString(receiver);
            message = Uri.EscapeDataString(message);
            msgtype = Uri.EscapeDataString(msgtype);
            sender = Uri.EscapeDataString(sender);
            String post = "where=46038";
            String sendsmsURL = "http://" + server + ":8080/server/sendsms/?login=";
            String sendsmsxpURL = "http://" + server + ":8080/server/sendsmsxp/?login=";
            // TEXT, CTEXT, UCS, CUCS and FLASH go to sendsms, and any other type goes to
            // sendsmsxp. msgtype is compared after escaping, which leaves these letter-only names
            // unchanged.
            if (msgtype == "TEXT" || msgtype == "CTEXT" || msgtype == "UCS" || msgtype == "CUCS" || msgtype == "FLASH")
            {
                if (tmstamp != "N")
                {
                    reqString = sendsmsURL + userName + "&password=" + pass + "&clientid=" + clientid + "&receiver=" + receiver + "&message=" + message + "&message_type=" + msgtype + "&sender=" + sender + "&tmstamp=" + tmstamp;
                }
                else
                {
                    reqString = sendsmsURL + userName + "&password=" + pass + "&clientid=" + clientid + "&receiver=" + receiver + "&message=" + message + "&message_type=" + msgtype + "&sender=" + sender;
                }
               
            }
            else
            {
                if (tmstamp != "N")
                {
                    reqString = sendsmsxpURL + userName + "&password=" + pass + "&clientid=" + clientid + "&receiver=" + receiver + "&message=" + message + "&message_type=" + msgtype + "&sender=" + sender + "&tmstamp=" + tmstamp;
                }
                else
                {
                    reqString = sendsmsxpURL + userName + "&password=" + pass + "&clientid=" + clientid + "&receiver=" + receiver + "&message=" + message + "&message_type=" + msgtype + "&sender=" + sender;
                }
            }
            HttpWebRequest req = (HttpWebRequest)WebRequest.Create(reqString);
            req.Method = "POST";
            req.ContentLength = post.Length;
            req.ContentType = "application/x-www-form-urlencoded";
            System.IO.StreamWriter sw = new System.IO.StreamWriter(req.GetRequestStream());
            sw.Write(post);
            sw.Flush();
            sw.Close();
            HttpWebResponse res = (HttpWebResponse)req.GetResponse();
            System.IO.StreamReader sr = new System.IO.StreamReader(res.GetResponseStream());
            sr.ReadToEnd();
            sr.Close();
            req.Abort();
        }

        /// <summary>
        /// Turns a stamp laid out as "yyyyMMdd..." into "dd/MM/yyyy", which reverses
        /// change_fromdate on the first eight characters. The stamp needs at least eight
        /// characters.
        /// </summary>
        public string date(string stamp)
        {
            return stamp.Substring(6, 2) + "/" + stamp.Substring(4, 2) + "/" + stamp.Substring(0, 4);
        }

        /// <summary>
        /// Reads characters 8 to 11 as hours and minutes, so "yyyyMMddHHmm" gives "HH:mm". The
        /// stamp needs at least twelve characters.
        /// </summary>
        public string time(string stamp)
        {
            return stamp.Substring(8, 2) + ":" + stamp.Substring(10, 2);
        }
    }
}
