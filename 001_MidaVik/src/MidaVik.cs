/*
 * Exposes a COM-registered registration object that passes caller-supplied product, path and
 * version values into the static corelogic state, asks it to check registration or run an update,
 * and reads the results back. Nothing is kept on the instance, so getDetails, getID and showInfo
 * report whatever the latest checkRegistration or refreshDetails left in corelogic.
 */
using System;
using System.Runtime.InteropServices;
using System.Windows.Forms;

namespace MidaVik
{
    [Guid("13CC32AD-4BF8-495f-AB4D-6C555D463EA4")]
    [ProgId("Registration.MidaVik"), ClassInterface(ClassInterfaceType.None)]
    public class MidaVik : MidaVikInterface
    {
        #region MidaVikInterface Members
        public string authRequest(string authPass)
        {
            // Only an exact, case-sensitive match returns the response; any other input, null
            // included, gets an empty string instead of an exception.
            if(authPass=="AUTH_PASS_PLACEHOLDER")
                return "AUTH_RESPONSE_PLACEHOLDER";
            else
                return string.Empty;
        }

        public bool checkRegistration(string prodName, string upc, string path, string dbUserDetails = "")
        {
            // checkRegistered takes no arguments, so these fields are its only inputs and must be
            // set first.
            corelogic.prodName = prodName;
            corelogic.dbUserDetails = dbUserDetails;
            corelogic.upc = upc;
            corelogic.path = path;
            
            corelogic.checkRegistered();
            return corelogic.isRegistered;
        }

        public string getDetails()
        {
            // getID returns the registration id without decrypting it.
            string name = encryption.decrypt(corelogic.registration_id);
            string status = encryption.decrypt(corelogic.details);
            // The two decrypted values are joined with " | ", so an id "A" and details "B" give "A
            // | B".
            return name+" | "+status;
        }

        public string getID()
        {
            return corelogic.registration_id;
        }
        public string refreshDetails()
        {
            corelogic.refreshRegistrationData();
            // Reusing getDetails keeps the refreshed output in the same format.
            return getDetails();
        }

        public void checkUpdate(string prodVersion, string procName, bool msg = true)
        {
            corelogic.prodVersion = prodVersion;
            corelogic.procName = procName;
            corelogic.updateSoftware(msg);
        }
        #endregion

        public void showInfo()
        {
            // An unregistered product gets a fixed message, so nothing is decrypted.
            MessageBox.Show(corelogic.isRegistered ? getDetails() : "This product is not registered.", "Registration");
        }
    }
}
