/*
 * Code-behind for an information window that loads its markup and opens the service's account page
 * in the default browser when its hyperlink is clicked.
 */
using System.Diagnostics;
using System.Windows;
using System.Windows.Controls;

namespace SMS_Messenger
{
    /// <summary>
    /// Interaction logic for InfoWindow.xaml
    /// </summary>
    public partial class InfoWindow : Window
    {
        public InfoWindow()
        {
            InitializeComponent();
        }

        private void Hyperlink_OnClick(object sender, RoutedEventArgs e)
        {
            Process.Start("http://www.2-waysms.com/my");
        }
    }
}
