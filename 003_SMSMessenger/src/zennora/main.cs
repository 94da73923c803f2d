using System;
using System.Data;
using System.Globalization;
using System.IO;
using System.Windows.Forms;

namespace zennora
{
    public partial class main : Form
    {
        internal String contacts = Path.Combine(Application.StartupPath, "contacts.txt");
        internal String history = Path.Combine(Application.StartupPath, "history.txt");
        String pass;
        MyDesign design = new MyDesign();
        designDetail detail = new designDetail();

        public main(String pass, String credit)
        {
            InitializeComponent();
            this.pass = pass;
            showcredit(credit);
        }

        void showcredit(String credit)
        {
            lblCredit.Text = property.username + "   Credit: " + credit.Split('&')[1];
        }

        void main_Load(object sender, EventArgs e)
        {
            design.datagridstyle(dataGridContacts);
            design.datagridstyleHistory(dataGridHistory);
            design.dataGridContacts(dataGridContacts, contacts);
            design.fillcombo(cmbGroup, contacts);
            design.dataGridHistory(dataGridHistory, history);
        }

        // Mono keeps a tick in the column until its cell is left and then writes it back over later changes:
        // commit the user's tick, let setstatus' own writes stand while it moves through the rows, edit afresh
        void grid_MouseUp(object sender, MouseEventArgs e)
        {
            DataGrid dg = (DataGrid)sender;
            if (dg.DataSource == null) return;
            DataGridColumnStyle tick = dg.TableStyles[0].GridColumnStyles[0];
            Int32 row = dg.CurrentRowIndex;
            dg.EndEdit(tick, row, false);
            tick.ReadOnly = true;
            design.setstatus(dg);
            dg.EndEdit(tick, dg.CurrentRowIndex, true);
            tick.ReadOnly = false;
            dg.BeginEdit(tick, row);
        }

        void cmbGroup_SelectedIndexChanged(object sender, EventArgs e)
        {
            if (dataGridContacts.DataSource == null) return;
            foreach (DataRow r in ((DataTable)dataGridContacts.DataSource).Rows)
                if (r["Group"].ToString() == cmbGroup.Text) r["Select"] = true;
        }

        // ",i,j": the file lines of the ticked history rows (the grid skips blank lines)
        String selected()
        {
            String ticked = null;
            if (dataGridHistory.DataSource == null) return null;
            String[] lines = File.ReadAllText(history).Replace("\r", "").Split('\n');
            for (Int32 i = 0, row = 0; i < lines.Length - 1; i++)
                if (lines[i].Split('&')[0] != "" && (bool)dataGridHistory[++row, 0]) ticked = ticked + "," + i;
            return ticked;
        }

        void btnResend_Click(object sender, EventArgs e)
        {
            String ticked = selected();
            if (ticked != null) txtReceiver.Text = design.resend(history, ticked, txtMessage);
        }

        void btnEdit_Click(object sender, EventArgs e)
        {
            String ticked = selected();
            if (ticked != null) design.edit(history, ticked);
            design.dataGridHistory(dataGridHistory, history);
        }

        void btnSend_Click(object sender, EventArgs e)
        {
            String to = txtReceiver.Text;
            DataTable t = (DataTable)dataGridContacts.DataSource;
            for (Int32 i = 1; t != null && i < t.Rows.Count; i++)
                if ((bool)t.Rows[i]["Select"]) to = (to == "" ? "" : to + ",") + t.Rows[i]["Mobile No."];
            DateTime when = chkSchedule.Checked ? dtpSchedule.Value : DateTime.Now;
            String stamp = detail.change_fromdate(when.ToString("dd/MM/yyyy", CultureInfo.InvariantCulture)) + when.ToString("HHmm");
            try
            {
                detail.send_sms(property.username, pass, DateTime.Now.Ticks.ToString(), to, txtMessage.Text, cmbType.Text, txtSender.Text, chkSchedule.Checked ? stamp : "N");
                File.AppendAllText(history, detail.date(stamp) + "&" + detail.time(stamp) + "&" + to + "&" + txtSender.Text + "&" + txtMessage.Text.Replace("\r", "").Replace('\n', ' ') + "\n");
                design.dataGridHistory(dataGridHistory, history);
                showcredit(detail.credit(property.username, pass));
            }
            catch (Exception err)
            {
                MessageBox.Show(err.Message + " ,Check your internet Connection", "SMSv3", MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
        }
    }
}
