using System;
using System.Collections.Generic;
using System.Collections.ObjectModel;
using System.ComponentModel;
using System.IO;
using System.Linq;
using System.Windows;
using System.Windows.Input;
using System.Xml.Serialization;

namespace SMS_Messenger
{
    public partial class MainWindow
    {
        private static readonly string Dir = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "SMS Messenger");
        private static readonly string ContactsFile = Path.Combine(Dir, "contacts.xml");
        private static readonly string GroupsFile = Path.Combine(Dir, "groups.xml");
        private readonly AppSettings settings = new AppSettings();
        private readonly ObservableCollection<Contact> contacts = new ObservableCollection<Contact>();
        private readonly Groups groups = new Groups();

        public MainWindow()
        {
            InitializeComponent();
            DataContext = settings;
            if (File.Exists(ContactsFile))
                foreach (var c in Load<List<Contact>>(ContactsFile)) Insert(contacts, c);
            if (File.Exists(GroupsFile))
                foreach (var g in Load<Groups>(GroupsFile)) Insert(groups, g);
            ContactList.ItemsSource = contacts;
            GroupList.ItemsSource = groups;
            settings.Update();
        }

        private static T Load<T>(string file)
        {
            using (var s = File.OpenRead(file)) return (T)new XmlSerializer(typeof(T)).Deserialize(s);
        }

        private static void Save<T>(string file, T value)
        {
            using (var s = File.Create(file)) new XmlSerializer(typeof(T)).Serialize(s, value);
        }

        // Keeps the list sorted by name through the classes' CompareTo.
        private static void Insert<T>(Collection<T> list, T item) where T : IComparable
        {
            list.Insert(list.Count(x => x.CompareTo(item) <= 0), item);
        }

        private void MainWindow_OnClosing(object sender, CancelEventArgs e)
        {
            Directory.CreateDirectory(Dir);
            Save(ContactsFile, contacts.ToList());
            Save(GroupsFile, groups);
        }

        private void Number_OnPreviewKeyDown(object sender, KeyEventArgs e)
        {
            if (e.Key != Key.Back && e.Key != Key.Delete && e.Key != Key.Left && e.Key != Key.Right && e.Key != Key.Tab)
                e.Handled = !CharsHelper.IsValidNumChar(e.Key);
        }

        private void AddContact_Click(object sender, RoutedEventArgs e)
        {
            var c = new Contact { Name = ContactName.Text, Number = ContactNumber.Text };
            // The new contact joins the ticked groups.
            foreach (var g in groups.Where(g => g.IsChecked)) c.ContactGroups.Add(g);
            Insert(contacts, c);
        }

        private void RemoveContact_Click(object sender, RoutedEventArgs e)
        {
            contacts.Remove(ContactList.SelectedItem as Contact);
        }

        private void AddGroup_Click(object sender, RoutedEventArgs e)
        {
            Insert(groups, new Group { Name = GroupName.Text });
        }

        private void RemoveGroup_Click(object sender, RoutedEventArgs e)
        {
            var g = GroupList.SelectedItem as Group;
            if (g == null) return;
            groups.Remove(g);
            foreach (var c in contacts)
                foreach (var cg in c.ContactGroups.Where(x => x.Name == g.Name).ToList()) c.ContactGroups.Remove(cg);
        }

        // Ticking a group ticks or unticks its contacts; loaded contacts hold their own Group copies, so names are matched.
        private void Group_Click(object sender, RoutedEventArgs e)
        {
            var g = (Group)((FrameworkElement)sender).DataContext;
            foreach (var c in contacts.Where(c => c.ContactGroups.Any(x => x.Name == g.Name))) c.IsChecked = g.IsChecked;
        }

        private void Send_Click(object sender, RoutedEventArgs e)
        {
            var to = string.Join(";", new[] { To.Text }.Concat(contacts.Where(c => c.IsChecked).Select(c => c.Number)));
            new SendWindow(settings, Sender.Text, to, Message.Text) { Owner = this }.ShowDialog();
            settings.Update();
        }

        private void Info_Click(object sender, RoutedEventArgs e)
        {
            new InfoWindow { Owner = this }.ShowDialog();
        }
    }
}
