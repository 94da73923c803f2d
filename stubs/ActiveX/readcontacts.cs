// Stand-in for the readcontacts library that reads the Outlook Express address book (Windows
// only): it reads the contacts of the file named by the environment variable
// READCONTACTS_FILE, one "name,number" pair a line.
using System;
using System.Collections.Generic;
using System.IO;

namespace readcontacts
{
    public class Class1
    {
        /// <summary>Number and name of each contact, one after the other: number, name, number, name, ...</summary>
        public object[] getcontacts()
        {
            var list = new List<object>();
            var file = Environment.GetEnvironmentVariable("READCONTACTS_FILE");
            if (file == null || !File.Exists(file)) return list.ToArray();
            foreach (var line in File.ReadAllLines(file))
            {
                var p = line.Split(',');
                if (p.Length < 2) continue;
                list.Add(p[1].Trim());
                list.Add(p[0].Trim());
            }
            return list.ToArray();
        }
    }
}
