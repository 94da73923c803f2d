/*
 * Declares the dispatch-only COM contract that MidaVik implements, with late-bound callers
 * reaching each method by its fixed DispId.
 */
using System;
using System.Runtime.InteropServices;

namespace MidaVik
{
    [Guid("13AAA2AD-4AF8-4A5f-AA4D-6C444D463EA4")]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface MidaVikInterface
    {
        /// <summary>
        /// Only these six members are exposed to COM, because the class uses
        /// ClassInterfaceType.None; showInfo is not among them.
        /// </summary>
        [DispId(1)]
        bool checkRegistration(string prodName, string upc, string path, string dbUserDetails="");

        [DispId(2)]
        string getDetails();

        [DispId(3)]
        string refreshDetails();

        [DispId(4)]
        string authRequest(string authPass);

        [DispId(5)]
        string getID();

        [DispId(6)]
        void checkUpdate(string prodVersion, string procName, bool msg = true);
    }

    
}
