using System;
using System.Windows.Forms;

namespace zennora
{
    public partial class login : Form
    {
        public login()
        {
            InitializeComponent();
        }

        private void btnLogin_Click(object sender, EventArgs e)
        {
            if (txtServer.Text == "" || txtUser.Text == "" || txtPassword.Text == "")
            {
                MessageBox.Show("Enter server, user name and password", "SMSv3", MessageBoxButtons.OK, MessageBoxIcon.Error);
                return;
            }
            try
            {
                designDetail dd = new designDetail();
                dd.setServer(txtServer.Text);
                if (dd.loginURL(txtUser.Text, txtPassword.Text) != "Success")
                {
                    MessageBox.Show("Invalid user name or password", "SMSv3", MessageBoxButtons.OK, MessageBoxIcon.Error);
                    return;
                }
                property.username = txtUser.Text;
                main m = new main(txtPassword.Text, dd.credit(txtUser.Text, txtPassword.Text));
                m.FormClosed += delegate { Close(); };
                m.Show();
                Hide();
            }
            catch (Exception err)
            {
                MessageBox.Show(err.Message + " ,Check your internet Connection", "SMSv3", MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
        }
    }
}
