Namespace SMS_Messenger
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmmsgsummary
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.grdsummary = New System.Windows.Forms.DataGridView
        Me.colmode = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colsent = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colfailed = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.coltotal = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.lblperiod = New System.Windows.Forms.Label
        Me.btnclose = New System.Windows.Forms.Button
        CType(Me.grdsummary, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grdsummary
        '
        Me.grdsummary.AllowUserToAddRows = False
        Me.grdsummary.AllowUserToDeleteRows = False
        Me.grdsummary.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdsummary.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colmode, Me.colsent, Me.colfailed, Me.coltotal})
        Me.grdsummary.Location = New System.Drawing.Point(10, 40)
        Me.grdsummary.Name = "grdsummary"
        Me.grdsummary.ReadOnly = True
        Me.grdsummary.Size = New System.Drawing.Size(637, 350)
        '
        'colmode
        '
        Me.colmode.HeaderText = "Mode"
        Me.colmode.Name = "colmode"
        '
        'colsent
        '
        Me.colsent.HeaderText = "Sent"
        Me.colsent.Name = "colsent"
        '
        'colfailed
        '
        Me.colfailed.HeaderText = "Failed"
        Me.colfailed.Name = "colfailed"
        '
        'coltotal
        '
        Me.coltotal.HeaderText = "Total"
        Me.coltotal.Name = "coltotal"
        '
        'lblperiod
        '
        Me.lblperiod.AutoSize = True
        Me.lblperiod.BackColor = System.Drawing.Color.Transparent
        Me.lblperiod.Location = New System.Drawing.Point(10, 15)
        Me.lblperiod.Name = "lblperiod"
        '
        'btnclose
        '
        Me.btnclose.Location = New System.Drawing.Point(547, 400)
        Me.btnclose.Name = "btnclose"
        Me.btnclose.Size = New System.Drawing.Size(100, 23)
        Me.btnclose.Text = "Close"
        Me.btnclose.UseVisualStyleBackColor = True
        '
        'frmmsgsummary
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = Global.My.Resources.Resources.formsBackground
        Me.ClientSize = New System.Drawing.Size(657, 467)
        Me.Controls.Add(Me.grdsummary)
        Me.Controls.Add(Me.lblperiod)
        Me.Controls.Add(Me.btnclose)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmmsgsummary"
        Me.Text = "Message Summary"
        CType(Me.grdsummary, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents grdsummary As System.Windows.Forms.DataGridView
    Friend WithEvents colmode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colsent As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colfailed As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents coltotal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lblperiod As System.Windows.Forms.Label
    Friend WithEvents btnclose As System.Windows.Forms.Button
End Class
End Namespace
