// Needs the stand-in (stubs/zennora/sms_server.py) listening on 127.0.0.1:8080; WinForms tests run under xvfb-run.
using System;
using System.Data;
using System.IO;
using System.Linq;
using System.Net;
using System.Windows.Forms;
using Xunit;

[assembly: CollectionBehavior(DisableTestParallelization = true)]

namespace zennora.Tests
{
    public class ZennoraTests
    {
        static string Seed(int balance)
        {
            string user = "u" + Guid.NewGuid().ToString("N").Substring(0, 8);
            new WebClient().DownloadString("http://127.0.0.1:8080/seed?login=" + user + "&password=pw&balance=" + balance);
            return user;
        }

        static string State(string user) => new WebClient().DownloadString("http://127.0.0.1:8080/state?login=" + user);

        static designDetail Detail()
        {
            designDetail d = new designDetail();
            d.setServer("127.0.0.1");
            return d;
        }

        static string Temp(string text)
        {
            string f = Path.GetTempFileName();
            File.WriteAllText(f, text);
            return f;
        }

        // runs a call that may open a message box and closes every modal box; gives how many it closed
        static int Dismissing(Action call)
        {
            int closed = 0;
            Timer t = new Timer { Interval = 300 };
            t.Tick += delegate { foreach (Form f in Application.OpenForms.Cast<Form>().Where(f => f.Modal).ToList()) { f.Close(); closed++; } };
            t.Start();
            call();
            t.Stop();
            return closed;
        }

        static main Screen(string contacts, string history)
        {
            property.username = Seed(10);
            Detail();
            main m = new main("pw", "Success&10&x&y&0") { contacts = contacts, history = history };
            m.Show();
            return m;
        }

        [Fact]
        public void Login_opens_the_main_screen_with_the_credit_and_refuses_a_wrong_password()
        {
            string user = Seed(7);
            login f = new login();
            f.Show();
            f.txtServer.Text = "127.0.0.1";
            f.txtUser.Text = user;
            f.txtPassword.Text = "bad";
            Assert.Equal(1, Dismissing(f.btnLogin.PerformClick));
            Assert.Empty(Application.OpenForms.OfType<main>());
            f.txtPassword.Text = "pw";
            Assert.Equal(0, Dismissing(f.btnLogin.PerformClick));
            main m = Application.OpenForms.OfType<main>().Single();
            Assert.Equal(user + "   Credit: 7", m.lblCredit.Text);
            Assert.Equal(user, property.username);
            m.Close();
        }

        [Fact]
        public void Credit_puts_the_reply_fields_in_the_order_0_1_2_4_3()
        {
            string user = Seed(7);
            Assert.Equal("Success&7&Login successful&" + user + "&0", Detail().credit(user, "pw"));
        }

        [Fact]
        public void Send_on_the_screen_takes_credit_for_typed_and_ticked_receivers_and_logs_history()
        {
            string history = Temp("");
            using main m = Screen(Temp("Friends&Asha&555&0221&a@x\nWork&Ben&666&0222&b@x\n"), history);
            ((DataTable)m.dataGridContacts.DataSource).Rows[2]["Select"] = true;
            m.txtReceiver.Text = "111";
            m.txtSender.Text = "ZENN";
            m.txtMessage.Text = "Hello there";
            Assert.Equal(0, Dismissing(m.btnSend.PerformClick));
            string state = State(property.username);
            Assert.Contains("\"balance\": 8", state);
            Assert.Contains("\"receiver\": \"111,666\", \"message\": \"Hello there\", \"message_type\": \"TEXT\", \"sender\": \"ZENN\", \"tmstamp\": null", state);
            Assert.EndsWith("&111,666&ZENN&Hello there\n", File.ReadAllText(history));
            Assert.Equal(2, ((DataTable)m.dataGridHistory.DataSource).Rows.Count);
            Assert.Contains("Credit: 8", m.lblCredit.Text);
        }

        [Fact]
        public void Send_sms_with_another_type_goes_to_sendsmsxp_with_its_time_stamp()
        {
            string user = Seed(3);
            Detail().send_sms(user, "pw", "c1", "111", "Hi", "VCARD", "ZENN", "202612151030");
            Assert.Contains("\"balance\": 2", State(user));
            Assert.Contains("\"message_type\": \"VCARD\", \"sender\": \"ZENN\", \"tmstamp\": \"202612151030\"", State(user));
        }

        [Fact]
        public void Contacts_and_history_load_skipping_blank_lines_and_groups_fill_once()
        {
            MyDesign d = new MyDesign();
            DataGrid contacts = new DataGrid(), history = new DataGrid();
            ComboBox groups = new ComboBox();
            string file = Temp("Friends&Asha&555&0221&a@x\n\nWork&Ben&666&0222&b@x\r\nFriends&Cid&777&0223&c@x\n");
            d.dataGridContacts(contacts, file);
            d.fillcombo(groups, file);
            d.dataGridHistory(history, Temp("14/12/2026&09:30&555&ZENN&Hi\n\n14/12/2026&10:15&666&ZENN&Bye\n"));
            DataTable c = (DataTable)contacts.DataSource, h = (DataTable)history.DataSource;
            Assert.Equal(new[] { "Select All", "Friends", "Work", "Friends" }, c.Rows.Cast<DataRow>().Select(r => r["Group"]));
            Assert.Equal("666", c.Rows[2]["Mobile No."]);
            Assert.Equal(new[] { "Friends", "Work" }, groups.Items.Cast<string>());
            Assert.Equal(new[] { "Select All", "14/12/2026", "14/12/2026" }, h.Rows.Cast<DataRow>().Select(r => r["Date"]));
            Assert.Equal("Bye", h.Rows[2]["Message Content"]);
        }

        [Fact]
        public void A_short_contacts_line_shows_the_message_and_leaves_the_grid_empty()
        {
            DataGrid contacts = new DataGrid();
            Assert.Equal(1, Dismissing(() => new MyDesign().dataGridContacts(contacts, Temp("Friends&Asha&555&0221&a@x\nWork&Ben\n"))));
            Assert.Null(contacts.DataSource);
        }

        [Fact]
        public void Resend_and_edit_take_the_ticked_history_rows_past_blank_lines()
        {
            string l0 = "14/12/2026&a0&b0&c0&d0", l2 = "14/12/2026&a2&b2&c2&d2", l3 = "15/12/2026&a3&b3&c3&d3", l4 = "15/12/2026&a4&&c4&d4";
            string before = l0 + "\n\n" + l2 + "\n" + l3 + "\n" + l4 + "\n", history = Temp(before);
            using main m = Screen(Temp(""), history);
            DataTable h = (DataTable)m.dataGridHistory.DataSource;
            h.Rows[1]["Select"] = true;
            h.Rows[3]["Select"] = true;
            h.Rows[4]["Select"] = true; // the lowest ticked row has no receivers
            m.btnResend.PerformClick();
            Assert.Equal("d4,d3,d0", m.txtMessage.Text);
            Assert.Equal(",b3,b0", m.txtReceiver.Text);
            m.btnEdit.PerformClick();
            Assert.Equal(before + l0 + "\n" + l3 + "\n" + l4 + "\n" + Environment.NewLine, File.ReadAllText(history));
            Assert.Equal(8, ((DataTable)m.dataGridHistory.DataSource).Rows.Count);
        }

        [Fact]
        public void A_two_line_message_is_logged_as_one_history_row_with_the_whole_message()
        {
            string history = Temp("");
            using main m = Screen(Temp(""), history);
            m.txtReceiver.Text = "111";
            m.txtMessage.Text = "Line one\r\nLine two";
            Assert.Equal(0, Dismissing(m.btnSend.PerformClick));
            DataGrid reloaded = new DataGrid();
            Assert.Equal(0, Dismissing(() => new MyDesign().dataGridHistory(reloaded, history)));
            DataTable h = (DataTable)reloaded.DataSource;
            Assert.Equal(2, h.Rows.Count);
            Assert.Equal("Line one Line two", h.Rows[1]["Message Content"]);
        }

        [Fact]
        public void A_message_with_an_ampersand_reaches_the_server_whole()
        {
            string user = Seed(3);
            Detail().send_sms(user, "pw", "c1", "111", "Tea & cake", "TEXT", "ZENN", "N");
            Assert.Contains("\"receiver\": \"111\", \"message\": \"Tea & cake\"", State(user));
        }

        [Fact]
        public void Select_all_ticks_every_contact_of_a_long_phone_book()
        {
            using main m = Screen(Temp(string.Concat(Enumerable.Range(0, 30).Select(n => "Friends&N" + n + "&55" + n + "&0&e\n"))), Temp(""));
            System.Drawing.Rectangle box = m.dataGridContacts.GetCellBounds(0, 0);
            MouseEventArgs click = new MouseEventArgs(MouseButtons.Left, 1, box.X + box.Width / 2, box.Y + box.Height / 2, 0);
            // the first press starts the edit, the second ticks Select All, the release runs the screen's tick-all
            foreach (string on in new[] { "OnMouseDown", "OnMouseDown", "OnMouseUp" })
                typeof(DataGrid).GetMethod(on, System.Reflection.BindingFlags.NonPublic | System.Reflection.BindingFlags.Instance).Invoke(m.dataGridContacts, new object[] { click });
            Assert.All(((DataTable)m.dataGridContacts.DataSource).Rows.Cast<DataRow>(), r => Assert.True((bool)r["Select"]));
        }

        [Fact]
        public void Resend_without_a_history_file_gives_no_receivers_and_keeps_the_message()
        {
            TextBox message = new TextBox { Text = "Hi" };
            Assert.Null(new MyDesign().resend(Path.Combine(Path.GetTempPath(), Guid.NewGuid() + ".txt"), ",1", message));
            Assert.Equal("Hi", message.Text);
        }

        [Fact]
        public void A_message_with_an_ampersand_shows_whole_in_the_history()
        {
            using main m = Screen(Temp(""), Temp(""));
            m.txtReceiver.Text = "111";
            m.txtMessage.Text = "Tea & cake";
            Assert.Equal(0, Dismissing(m.btnSend.PerformClick));
            Assert.Equal("Tea & cake", ((DataTable)m.dataGridHistory.DataSource).Rows[1]["Message Content"]);
        }
    }
}
