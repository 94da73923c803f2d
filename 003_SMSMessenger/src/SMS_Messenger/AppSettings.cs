/*
 * Keeps the messenger's settings in a per-user registry key and exposes them, together with a
 * fetched credit balance, as change-notifying properties for data binding. Set, Number and Token
 * read from and write to the registry on every access, falling back to a default when the value is
 * absent. Each setter raises PropertyChanged under the same name as its registry value. Update
 * sends Number and Token to a remote balance service and stores the parsed reply in CreditsLeft.
 */
using Microsoft.Win32;
using System;
using System.ComponentModel;
using System.Collections.Specialized;
using System.Globalization;
using System.Net;
using System.Text;

namespace SMS_Messenger
{
    public class AppSettings : INotifyPropertyChanged
    {
        #region Props
        private const string KEY_SET = "Set";
        public int Set
        {
            get { return (int)rk.GetValue(KEY_SET, 0); }
            set
            {
                rk.SetValue(KEY_SET, value);
                OnPropertyChanged(KEY_SET);
            }
        }

        private const string KEY_NUMBER = "Number";

        public string Number
        {
            get { return (string)rk.GetValue(KEY_NUMBER, ""); }
            set
            {
                rk.SetValue(KEY_NUMBER, value);
                OnPropertyChanged(KEY_NUMBER);
            }
        }

        private const string KEY_TOKEN = "Token";

        public string Token
        {
            get { return (string)rk.GetValue(KEY_TOKEN, ""); }
            set
            {
                rk.SetValue(KEY_TOKEN, value);
                OnPropertyChanged(KEY_TOKEN);
            }
        }


        #region CreditsLeft

        /// <summary>
        /// Held only in memory and never written to the registry; null means the balance is unknown
        /// or the last lookup failed.
        /// </summary>
        private double? credits;

        public double? CreditsLeft
        {
            get { return credits; }
            private set
            {
                credits = value;
                OnPropertyChanged("CreditsLeft");
            }
        }

        #endregion
        #endregion
        #region HeyListen!

        /// <summary>
        /// Opened or created once per instance under the current user's hive and kept writable, so
        /// all property accessors share this one key.
        /// </summary>
        private readonly RegistryKey rk = Registry.CurrentUser.CreateSubKey("Software\\SMS Messenger");

        public void Update()
        {
            var val = new NameValueCollection { { "phone", Number }, { "token", Token } };
            try
            {
                using (var wc = new WebClient())
                {
                    wc.UploadValuesCompleted +=
                        (sender, args) =>
                        {
                            // A failed transfer clears the balance instead of keeping a stale
                            // value.
                            if (args.Error != null)
                            {
                                CreditsLeft = null;
                                return;
                            }
                            var s = Encoding.ASCII.GetString(args.Result);
                            double parsed;
                            // Under the invariant culture a reply of "1,234.5" parses to 1234.5
                            // because AllowThousands accepts the comma, while an empty or
                            // non-numeric reply yields null.
                            CreditsLeft = !string.IsNullOrEmpty(s) && double.TryParse(s, NumberStyles.Float | NumberStyles.AllowThousands, CultureInfo.InvariantCulture, out parsed) ? parsed : (double?) null;
                        };
                    wc.UploadValuesAsync(new Uri("https://www.2-waysms.com/my/api/balance.php"), val);
                }
            }
            catch
            {
                // Only exceptions raised while starting the request land here, since errors during
                // the transfer arrive through args.Error.
                CreditsLeft = null;
            }
        }

        public event PropertyChangedEventHandler PropertyChanged;

        protected virtual void OnPropertyChanged(string propertyName)
        {
            if (PropertyChanged != null) PropertyChanged(this, new PropertyChangedEventArgs(propertyName));
        }

        #endregion
    }
}
