// Stand-in for the SMS component ASmsCtrl, a licensed COM library for GSM
// handsets. Its licence activation always refuses here, so no device is ever listed or used.
namespace ASmsCtrl
{
    public interface GsmOut
    {
        int LastError { get; }
        void Activate(string key);
        int GetDeviceCount();
        string GetDevice(int index);
        void Send(string device, string recipient, string text, bool multipart, bool statusreport, bool flash);
    }

    public interface GsmIn { }
    public interface Constants { }

    public class GsmOutClass : GsmOut
    {
        /// <summary>0 = no error; 30103 = the component is not activated.</summary>
        public int LastError { get; private set; }

        public void Activate(string key) { LastError = 30103; }

        public int GetDeviceCount() { return 0; }

        public string GetDevice(int index) { throw new System.ArgumentOutOfRangeException("index"); }

        /// <summary>Never activated, so nothing is sent: the send fails as the activation did.</summary>
        public void Send(string device, string recipient, string text, bool multipart, bool statusreport, bool flash) { LastError = 30103; }
    }

    public class GsmInClass : GsmIn { }
    public class ConstantsClass : Constants { }
}
