/*
 * Holds one contact, a name, a number and its list of groups, kept in XML as attributes plus Group
 * elements. It raises change notifications so bound views update. Any change to Name, Number or
 * the group list also re-raises FullDescr, because that text is built from all three. IsChecked is
 * view state only and is left out of XML. CompareTo sorts contacts by name.
 */
using System;
using System.ComponentModel;
using System.Diagnostics;
using System.Globalization;
using System.Linq;
using System.Xml.Serialization;

namespace SMS_Messenger
{
    [DebuggerDisplay("{Name} ({Number})")]
    public class Contact : INotifyPropertyChanged, IComparable
    {
        private string name;
        private string num;
        private bool isChecked;

        public Contact()
        {
            name = "";
            num = "";
            ContactGroups = new Groups();
            // Adding or removing a group changes the bracketed part of FullDescr, so both
            // notifications are raised here.
            ContactGroups.CollectionChanged += delegate(object sender, System.Collections.Specialized.NotifyCollectionChangedEventArgs args)
            {
                OnPropertyChanged("ContactGroups");
                OnPropertyChanged("FullDescr");
            };
        }

        [XmlAttribute("Name")]
        public string Name 
        { 
            get { return name; }
            set
            {
                name = value;
                OnPropertyChanged("Name");
                OnPropertyChanged("FullDescr");
            }
        }

        [XmlAttribute("Number")]
        public string Number 
        { 
            get { return num; }
            set
            {
                num = value;
                OnPropertyChanged("Number");
                OnPropertyChanged("FullDescr");
            }
        }

        [XmlElement("Group")]
        public Groups ContactGroups { get; set; }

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

        [XmlIgnore]
        public string FullDescr
        {
            get
            {
                // For example, "Ann", "123" with groups Work and Home gives "Ann (123)
                // [Work,Home]". With no groups it gives "Ann (123) []".
                string contactGroups =
                    string.Join(
                        ",",
                        (from g in ContactGroups
                         select g.Name).ToArray()
                    );
                return string.Format(
                    "{0} ({1}) [{2}]",
                    Name,
                    Number,
                    contactGroups);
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
            var other = obj as Contact;
            // A null or non-Contact argument counts as equal instead of throwing.
            if (other == null) return 0;
            // The comparison uses the invariant culture and ignores case, so "anna" and "Anna"
            // sort as equal.
            var comp = StringComparer.Create(CultureInfo.InvariantCulture,
               true);
            return comp.Compare(this.Name, other.name);
        }
        #endregion

        /// <summary>
        /// Renaming a Group raises only that group's own notification, so calling this makes views
        /// re-read the contact's group list and FullDescr.
        /// </summary>
        public void Refresh()
        {
            this.OnPropertyChanged("ContactGroups");
            this.OnPropertyChanged("FullDescr");
        }
    }
}
