/*
 * Sends one text message to each semicolon-separated recipient when the window loads, posting
 * every message as an asynchronous HTTP form upload and reporting results as they arrive.
 * SendWindow_OnLoaded splits the recipient list, sizes the progress bar and starts one SendSms
 * call per number. Each completion callback prepends a status line, advances the bar and counts
 * finished sends, successful or not. The close button turns on once that count reaches the number
 * of recipients.
 */
using System;
using System.Collections.Specialized;
using System.Linq;
using System.Net;
using System.Text;
using System.Windows;

namespace SMS_Messenger
{
    public partial class SendWindow
    {
        private readonly AppSettings settings;
        private readonly string from;
        private readonly string to;
        private readonly string mesg;

        public SendWindow(AppSettings sett, string from, string to, string mesg)
        {
            InitializeComponent();
            settings = sett;
            this.from = from;
            this.to = to;
            this.mesg = mesg;
        }

        private void SendWindow_OnLoaded(object sender, RoutedEventArgs e)
        {
            // Completed-send counter shared by every callback lambda.
            var tot = 0;
            // With RemoveEmptyEntries, "a;;b;" gives two recipients, so the progress maximum and
            // the completion count match the sends actually started.
            var dest = to.Split(";".ToCharArray(), StringSplitOptions.RemoveEmptyEntries).ToList();
            pb.Value = 0;
            pb.Maximum = dest.Count;
            foreach (var recipient in dest)
            {
                SendSms(from, recipient, mesg, (target, id, ex) =>
                {
                    // A send counts as successful only with no error and a non-empty response
                    // body, which is shown as the message ID.
                    var result = ex == null && !string.IsNullOrEmpty(id) ? string.Format("Sms to {0} was sent succesfully with ID={1}", target, id) : string.Format("Unable to send sms to {0}", target);
                    // New lines go on top, so the latest result is shown first.
                    msg.Text = string.Format("{0}\n{1}", result, msg.Text);
                    // With three recipients, the third callback raises tot to 3 and enables the
                    // button; earlier callbacks keep it disabled.
                    BtnClose.IsEnabled = ++tot == dest.Count;
                    pb.Value++;
                });
            }
        }

        private void SendSms(string senderId, string recipient, string text, Action<string, string, Exception> onSent)
        {
            // Form fields are the account number and token from settings, the sender ID, one
            // recipient and the text.
            var postValues = new NameValueCollection
            {
                { "from", settings.Number },
                { "token", settings.Token },
                { "senderid", senderId },
                { "to", recipient },
                { "text", text }
            };
            try
            {
                using (var webClient = new WebClient())
                {
                    webClient.UploadValuesCompleted += (sender, args) =>
                    {
                        if (args.Error != null)
                        {
                            onSent(recipient, "", args.Error);
                            return;
                        }

                        // The response body is read as ASCII and passed on as the message ID.
                        var id = Encoding.ASCII.GetString(args.Result);
                        onSent(recipient, id, null);

                    };
                    webClient.UploadValuesAsync(new Uri("https://www.2-waysms.com/my/api/sms.php"), postValues);
                }
            }
            catch (Exception ex)
            {
                // Only exceptions thrown while setting up or starting the upload reach this point;
                // failures after that arrive through args.Error.
                onSent(recipient, "", ex);
            }
        }

        private void BtnClose_Click(object sender, RoutedEventArgs e)
        {
            Close();
        }
    }
}
