// Stand-in for the Microsoft Internet Transfer ActiveX control (AxInetCtlsObjects.AxInet),
// which needs COM and Windows: an invisible control whose OpenURL fetches a page over HTTP.
using System.ComponentModel;
using System.Net;
using System.Windows.Forms;

namespace AxInetCtlsObjects
{
    public class AxInet : Control, ISupportInitialize
    {
        public AxHost.State OcxState { get; set; }
        public string URL { get; set; }

        public void BeginInit() { }
        public void EndInit() { }

        /// <summary>Returns the body of the page at url (or at URL when none is given).</summary>
        public string OpenURL(object url = null)
        {
            using (var client = new WebClient())
                return client.DownloadString(url == null ? URL : url.ToString());
        }
    }
}
