// Stand-in for the Microsoft Comm ActiveX control (AxMSCommLib.AxMSComm), which needs COM and
// Windows: the same members over System.IO.Ports. Port n is the device path in the environment
// variable MSCOMM_PORT<n> (default /dev/ttyS<n-1>).
using System;
using System.ComponentModel;
using System.IO.Ports;
using System.Windows.Forms;

namespace AxMSCommLib
{
    public class AxMSComm : Control, ISupportInitialize
    {
        private SerialPort port;
        public AxHost.State OcxState { get; set; }
        public short CommPort { get; set; } = 1;
        public string Settings { get; set; } = "9600,N,8,1";
        public short InputLen { get; set; }

        public void BeginInit() { }
        public void EndInit() { }

        public bool PortOpen
        {
            get { return port != null && port.IsOpen; }
            set
            {
                if (!value) { if (port != null) port.Close(); port = null; return; }
                var s = Settings.Split(',');
                var parity = s[1].ToUpper() == "E" ? Parity.Even : s[1].ToUpper() == "O" ? Parity.Odd : Parity.None;
                port = new SerialPort(Environment.GetEnvironmentVariable("MSCOMM_PORT" + CommPort) ?? "/dev/ttyS" + (CommPort - 1),
                    int.Parse(s[0]), parity, int.Parse(s[2]), s[3] == "2" ? StopBits.Two : StopBits.One);
                port.Open();
            }
        }

        public object Output { set { port.Write(value.ToString()); } }

        /// <summary>What waits in the receive buffer: all of it when InputLen is 0, else at most InputLen characters.</summary>
        public object Input
        {
            get
            {
                var n = port.BytesToRead;
                if (InputLen > 0 && n > InputLen) n = InputLen;
                var buf = new char[n];
                return new string(buf, 0, port.Read(buf, 0, n));
            }
        }
    }
}
