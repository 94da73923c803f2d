/*
 * Holds a named group with a view-only checked flag, kept in XML as a Name attribute. Each change
 * raises a notification. Groups sort by name in the invariant culture, ignoring case.
 */
using System;
using System.ComponentModel;
using System.Diagnostics;
using System.Globalization;
using System.Xml.Serialization;

namespace SMS_Messenger
{
    [DebuggerDisplay("{Name}")]
    public class Group : INotifyPropertyChanged, IComparable
    {
        private string name;
        private bool isChecked;

        [XmlAttribute("Name")]
        public string Name 
        { 
            get { return name; }
            set
            {
                // Only this group's listeners hear about the change. Contacts that show this name
                // in FullDescr need their Refresh called.
                name = value;
                OnPropertyChanged("Name");
            }
        }

        [XmlIgnore]
        public bool IsChecked
        {
            get { return isChecked; }
            set 
            { 
                isChecked = value; 
                OnPropertyChanged("IsChecked"); 
            }
        }

        #region INotifyPropertyChanged Members
        public event PropertyChangedEventHandler PropertyChanged;

        protected virtual void OnPropertyChanged(string propertyName)
        {
            if (PropertyChanged != null)
                PropertyChanged(this, new PropertyChangedEventArgs(propertyName));
        }
        #endregion

        #region IComparable Members
        public int CompareTo(object obj)
        {
            var other = obj as Group;
            // A null or non-Group argument counts as equal, so sorting mixed objects does not
            // throw here.
            if (other == null) return 0;
            var comp = StringComparer.Create(CultureInfo.InvariantCulture,
               true);
            return comp.Compare(this.Name, other.name);
        }
        #endregion
    }
}
