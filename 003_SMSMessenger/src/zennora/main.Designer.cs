namespace zennora
{
    partial class main
    {
        private System.ComponentModel.IContainer components = null;

        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Windows Form Designer generated code

        private void InitializeComponent()
        {
            this.lblCredit = new System.Windows.Forms.Label();
            this.label1 = new System.Windows.Forms.Label();
            this.label6 = new System.Windows.Forms.Label();
            this.cmbGroup = new System.Windows.Forms.ComboBox();
            this.dataGridContacts = new System.Windows.Forms.DataGrid();
            this.label2 = new System.Windows.Forms.Label();
            this.btnResend = new System.Windows.Forms.Button();
            this.btnEdit = new System.Windows.Forms.Button();
            this.dataGridHistory = new System.Windows.Forms.DataGrid();
            this.label3 = new System.Windows.Forms.Label();
            this.txtReceiver = new System.Windows.Forms.TextBox();
            this.label4 = new System.Windows.Forms.Label();
            this.txtSender = new System.Windows.Forms.TextBox();
            this.cmbType = new System.Windows.Forms.ComboBox();
            this.label5 = new System.Windows.Forms.Label();
            this.txtMessage = new System.Windows.Forms.TextBox();
            this.chkSchedule = new System.Windows.Forms.CheckBox();
            this.dtpSchedule = new System.Windows.Forms.DateTimePicker();
            this.btnSend = new System.Windows.Forms.Button();
            ((System.ComponentModel.ISupportInitialize)(this.dataGridContacts)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.dataGridHistory)).BeginInit();
            this.SuspendLayout();
            // 
            // lblCredit
            // 
            this.lblCredit.AutoSize = true;
            this.lblCredit.Location = new System.Drawing.Point(12, 9);
            this.lblCredit.Name = "lblCredit";
            // 
            // label1
            // 
            this.label1.AutoSize = true;
            this.label1.Location = new System.Drawing.Point(12, 38);
            this.label1.Name = "label1";
            this.label1.Text = "Phone book";
            // 
            // label6
            // 
            this.label6.AutoSize = true;
            this.label6.Location = new System.Drawing.Point(255, 38);
            this.label6.Name = "label6";
            this.label6.Text = "Group";
            // 
            // cmbGroup
            // 
            this.cmbGroup.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cmbGroup.Location = new System.Drawing.Point(300, 35);
            this.cmbGroup.Size = new System.Drawing.Size(180, 21);
            this.cmbGroup.Name = "cmbGroup";
            this.cmbGroup.TabIndex = 0;
            this.cmbGroup.SelectedIndexChanged += new System.EventHandler(this.cmbGroup_SelectedIndexChanged);
            // 
            // dataGridContacts
            // 
            this.dataGridContacts.DataMember = "";
            this.dataGridContacts.CaptionVisible = false;
            this.dataGridContacts.Location = new System.Drawing.Point(12, 60);
            this.dataGridContacts.Size = new System.Drawing.Size(580, 250);
            this.dataGridContacts.Name = "dataGridContacts";
            this.dataGridContacts.TabIndex = 1;
            this.dataGridContacts.MouseUp += new System.Windows.Forms.MouseEventHandler(this.grid_MouseUp);
            // 
            // label2
            // 
            this.label2.AutoSize = true;
            this.label2.Location = new System.Drawing.Point(12, 320);
            this.label2.Name = "label2";
            this.label2.Text = "History";
            // 
            // btnResend
            // 
            this.btnResend.Location = new System.Drawing.Point(356, 315);
            this.btnResend.Size = new System.Drawing.Size(115, 23);
            this.btnResend.Name = "btnResend";
            this.btnResend.TabIndex = 2;
            this.btnResend.Text = "Resend selected";
            this.btnResend.Click += new System.EventHandler(this.btnResend_Click);
            // 
            // btnEdit
            // 
            this.btnEdit.Location = new System.Drawing.Point(477, 315);
            this.btnEdit.Size = new System.Drawing.Size(115, 23);
            this.btnEdit.Name = "btnEdit";
            this.btnEdit.TabIndex = 3;
            this.btnEdit.Text = "Edit selected";
            this.btnEdit.Click += new System.EventHandler(this.btnEdit_Click);
            // 
            // dataGridHistory
            // 
            this.dataGridHistory.DataMember = "";
            this.dataGridHistory.CaptionVisible = false;
            this.dataGridHistory.Location = new System.Drawing.Point(12, 342);
            this.dataGridHistory.Size = new System.Drawing.Size(580, 250);
            this.dataGridHistory.Name = "dataGridHistory";
            this.dataGridHistory.TabIndex = 4;
            this.dataGridHistory.MouseUp += new System.Windows.Forms.MouseEventHandler(this.grid_MouseUp);
            // 
            // label3
            // 
            this.label3.AutoSize = true;
            this.label3.Location = new System.Drawing.Point(610, 63);
            this.label3.Name = "label3";
            this.label3.Text = "Receivers";
            // 
            // txtReceiver
            // 
            this.txtReceiver.Location = new System.Drawing.Point(610, 80);
            this.txtReceiver.Size = new System.Drawing.Size(250, 20);
            this.txtReceiver.Name = "txtReceiver";
            this.txtReceiver.TabIndex = 5;
            // 
            // label4
            // 
            this.label4.AutoSize = true;
            this.label4.Location = new System.Drawing.Point(610, 108);
            this.label4.Name = "label4";
            this.label4.Text = "Sender";
            // 
            // txtSender
            // 
            this.txtSender.Location = new System.Drawing.Point(610, 125);
            this.txtSender.Size = new System.Drawing.Size(120, 20);
            this.txtSender.Name = "txtSender";
            this.txtSender.TabIndex = 6;
            // 
            // cmbType
            // 
            this.cmbType.Location = new System.Drawing.Point(740, 125);
            this.cmbType.Size = new System.Drawing.Size(120, 21);
            this.cmbType.Items.AddRange(new object[] {
            "TEXT",
            "CTEXT",
            "UCS",
            "CUCS",
            "FLASH"});
            this.cmbType.Name = "cmbType";
            this.cmbType.TabIndex = 7;
            this.cmbType.Text = "TEXT";
            // 
            // label5
            // 
            this.label5.AutoSize = true;
            this.label5.Location = new System.Drawing.Point(610, 153);
            this.label5.Name = "label5";
            this.label5.Text = "Message";
            // 
            // txtMessage
            // 
            this.txtMessage.Multiline = true;
            this.txtMessage.Location = new System.Drawing.Point(610, 170);
            this.txtMessage.Size = new System.Drawing.Size(250, 110);
            this.txtMessage.Name = "txtMessage";
            this.txtMessage.TabIndex = 8;
            // 
            // chkSchedule
            // 
            this.chkSchedule.AutoSize = true;
            this.chkSchedule.Location = new System.Drawing.Point(610, 290);
            this.chkSchedule.Name = "chkSchedule";
            this.chkSchedule.TabIndex = 9;
            this.chkSchedule.Text = "Schedule";
            // 
            // dtpSchedule
            // 
            this.dtpSchedule.Format = System.Windows.Forms.DateTimePickerFormat.Custom;
            this.dtpSchedule.CustomFormat = "dd/MM/yyyy HH:mm";
            this.dtpSchedule.Location = new System.Drawing.Point(700, 288);
            this.dtpSchedule.Size = new System.Drawing.Size(160, 20);
            this.dtpSchedule.Name = "dtpSchedule";
            this.dtpSchedule.TabIndex = 10;
            // 
            // btnSend
            // 
            this.btnSend.Location = new System.Drawing.Point(785, 315);
            this.btnSend.Size = new System.Drawing.Size(75, 23);
            this.btnSend.Name = "btnSend";
            this.btnSend.TabIndex = 11;
            this.btnSend.Text = "Send";
            this.btnSend.Click += new System.EventHandler(this.btnSend_Click);
            // 
            // main
            // 
            this.ClientSize = new System.Drawing.Size(880, 605);
            this.Controls.Add(this.lblCredit);
            this.Controls.Add(this.label1);
            this.Controls.Add(this.label6);
            this.Controls.Add(this.cmbGroup);
            this.Controls.Add(this.dataGridContacts);
            this.Controls.Add(this.label2);
            this.Controls.Add(this.btnResend);
            this.Controls.Add(this.btnEdit);
            this.Controls.Add(this.dataGridHistory);
            this.Controls.Add(this.label3);
            this.Controls.Add(this.txtReceiver);
            this.Controls.Add(this.label4);
            this.Controls.Add(this.txtSender);
            this.Controls.Add(this.cmbType);
            this.Controls.Add(this.label5);
            this.Controls.Add(this.txtMessage);
            this.Controls.Add(this.chkSchedule);
            this.Controls.Add(this.dtpSchedule);
            this.Controls.Add(this.btnSend);
            this.Name = "main";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Text = "SMSv3";
            this.Load += new System.EventHandler(this.main_Load);
            ((System.ComponentModel.ISupportInitialize)(this.dataGridContacts)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.dataGridHistory)).EndInit();
            this.ResumeLayout(false);
            this.PerformLayout();

        }

        #endregion

        internal System.Windows.Forms.Label lblCredit;
        private System.Windows.Forms.Label label1;
        private System.Windows.Forms.Label label6;
        internal System.Windows.Forms.ComboBox cmbGroup;
        internal System.Windows.Forms.DataGrid dataGridContacts;
        private System.Windows.Forms.Label label2;
        internal System.Windows.Forms.Button btnResend;
        internal System.Windows.Forms.Button btnEdit;
        internal System.Windows.Forms.DataGrid dataGridHistory;
        private System.Windows.Forms.Label label3;
        internal System.Windows.Forms.TextBox txtReceiver;
        private System.Windows.Forms.Label label4;
        internal System.Windows.Forms.TextBox txtSender;
        internal System.Windows.Forms.ComboBox cmbType;
        private System.Windows.Forms.Label label5;
        internal System.Windows.Forms.TextBox txtMessage;
        internal System.Windows.Forms.CheckBox chkSchedule;
        internal System.Windows.Forms.DateTimePicker dtpSchedule;
        internal System.Windows.Forms.Button btnSend;
    }
}
