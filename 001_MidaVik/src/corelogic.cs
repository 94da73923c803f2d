using System;
using System.Net;
using System.Windows.Forms;

namespace MidaVik
{
    /// <summary>
    /// Registration state shared by every MidaVik instance, filled from the vendor's licence
    /// server, and the update check against the vendor's update server.
    /// </summary>
    static class corelogic
    {
        public static string prodName, upc, path, dbUserDetails, prodVersion, procName;
        public static bool isRegistered;
        public static string registration_id = string.Empty, details = string.Empty;
        // The text of the last update check, kept also when no message box is shown.
        public static string lastMessage;

        // Registered only when the licence server confirms this product, UPC and machine with
        // "True~<registration_id>~<details>" (both encoded as encryption.decrypt reads them).
        public static void checkRegistered()
        {
            isRegistered = false;
            registration_id = details = string.Empty;
            try
            {
                string[] r = new WebClient().DownloadString("http://www.license-server.example/mis/Registration.aspx?Product=" + Uri.EscapeDataString(prodName) + "&UPC=" + Uri.EscapeDataString(upc) + "&Machine=" + Uri.EscapeDataString(Environment.MachineName)).Split('~');
                if (r.Length == 3 && r[0] == "True")
                {
                    registration_id = r[1];
                    details = r[2];
                    isRegistered = true;
                }
            }
            catch (WebException) { }
        }

        public static void refreshRegistrationData()
        {
            checkRegistered();
        }

        public static void updateSoftware(bool msg)
        {
            try
            {
                string latest = new WebClient().DownloadString("http://www.update-server.example/mis/LatestVersion.aspx?Product=" + Uri.EscapeDataString(procName)).Trim();
                lastMessage = new Version(latest) > new Version(prodVersion)
                    ? "A newer version " + latest + " of " + procName + " is available."
                    : procName + " " + prodVersion + " is the latest version.";
            }
            catch (Exception ex)
            {
                lastMessage = "Could not check for updates: " + ex.Message;
            }
            if (msg)
                MessageBox.Show(lastMessage, procName);
        }
    }
}
