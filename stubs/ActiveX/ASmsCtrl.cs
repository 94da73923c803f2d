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
        string Device { get; set; }
        string MessageRecipient { get; set; }
        string MessageData { get; set; }
        int MessageType { get; set; }
        bool RequestStatusReport { get; set; }
        void Send();
    }

    public interface GsmIn { }
    public interface Constants
    {
        int asMESSAGETYPE_TEXT { get; }
        int asMESSAGETYPE_TEXT_MULTIPART { get; }
        int asMESSAGETYPE_FLASH { get; }
    }

    public class GsmOutClass : GsmOut
    {
        /// <summary>0 = no error; 30103 = the component is not activated.</summary>
        public int LastError { get; private set; }

        public void Activate(string key) { LastError = 30103; }

        public int GetDeviceCount() { return 0; }

        public string GetDevice(int index) { throw new System.ArgumentOutOfRangeException("index"); }

        public string Device { get; set; }
        public string MessageRecipient { get; set; }
        public string MessageData { get; set; }
        public int MessageType { get; set; }
        public bool RequestStatusReport { get; set; }

        /// <summary>Never activated, so nothing is sent.</summary>
        public void Send() { LastError = 30103; }
    }

    public class GsmInClass : GsmIn { }

    /// <summary>The message types; the values are this stand-in's own.</summary>
    public class ConstantsClass : Constants
    {
        public int asMESSAGETYPE_TEXT { get { return 0; } }
        public int asMESSAGETYPE_TEXT_MULTIPART { get { return 1; } }
        public int asMESSAGETYPE_FLASH { get { return 2; } }
    }
}
