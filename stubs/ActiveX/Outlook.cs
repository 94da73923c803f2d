// Stand-in for Microsoft Outlook's automation object "Outlook.Application" (a host program that
// cannot be had here), found by CreateObject through its ProgId: it serves the contacts of the file
// named by the environment variable OUTLOOK_CONTACTS_FILE, one "name,number" pair a line.
using System;
using System.Collections.Generic;
using System.IO;
using System.Runtime.InteropServices;

namespace Outlook
{
    [ProgId("Outlook.Application")]
    public class Application
    {
        public NameSpace GetNamespace(string type) { return new NameSpace(); }
    }

    public class NameSpace
    {
        /// <summary>The contacts folder (olFolderContacts = 10); no other folder is kept here.</summary>
        public MAPIFolder GetDefaultFolder(int folder)
        {
            if (folder != 10) throw new COMException("Folder not found");
            return new MAPIFolder();
        }
    }

    public class MAPIFolder
    {
        public List<ContactItem> Items
        {
            get
            {
                var list = new List<ContactItem>();
                var file = Environment.GetEnvironmentVariable("OUTLOOK_CONTACTS_FILE");
                if (file == null || !File.Exists(file)) return list;
                foreach (var line in File.ReadAllLines(file))
                {
                    var p = line.Split(',');
                    if (p.Length >= 2) list.Add(new ContactItem { FullName = p[0].Trim(), MobileTelephoneNumber = p[1].Trim() });
                }
                return list;
            }
        }
    }

    public class ContactItem
    {
        public string FullName { get; set; }
        public string MobileTelephoneNumber { get; set; }
    }
}
