<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLgIn
    Inherits Form

    Private Sub InitializeComponent()
        Me.lblAddress = New Label()
        Me.txtAddress = New TextBox()
        Me.lblPrt = New Label()
        Me.txtPrt = New TextBox()
        Me.lblDmn = New Label()
        Me.txtDmn = New TextBox()
        Me.UsernameLabel = New Label()
        Me.UsernameTextBox = New TextBox()
        Me.PasswordLabel = New Label()
        Me.PasswordTextBox = New TextBox()
        Me.OK = New Button()
        Me.Cancel = New Button()
        Me.SuspendLayout()
        Me.lblAddress.Location = New Point(12, 15)
        Me.lblAddress.Text = "Proxy &Address"
        Me.txtAddress.Location = New Point(120, 12)
        Me.txtAddress.Name = "txtAddress"
        Me.txtAddress.Size = New Size(160, 20)
        Me.lblPrt.Location = New Point(12, 45)
        Me.lblPrt.Text = "Po&rt"
        Me.txtPrt.Location = New Point(120, 42)
        Me.txtPrt.Name = "txtPrt"
        Me.txtPrt.Size = New Size(160, 20)
        Me.lblDmn.Location = New Point(12, 75)
        Me.lblDmn.Text = "&Domain"
        Me.txtDmn.Location = New Point(120, 72)
        Me.txtDmn.Name = "txtDmn"
        Me.txtDmn.Size = New Size(160, 20)
        Me.UsernameLabel.Location = New Point(12, 105)
        Me.UsernameLabel.Text = "&User name"
        Me.UsernameTextBox.Location = New Point(120, 102)
        Me.UsernameTextBox.Name = "UsernameTextBox"
        Me.UsernameTextBox.Size = New Size(160, 20)
        Me.PasswordLabel.Location = New Point(12, 135)
        Me.PasswordLabel.Text = "&Password"
        Me.PasswordTextBox.Location = New Point(120, 132)
        Me.PasswordTextBox.Name = "PasswordTextBox"
        Me.PasswordTextBox.PasswordChar = "*"c
        Me.PasswordTextBox.Size = New Size(160, 20)
        Me.OK.DialogResult = DialogResult.OK
        Me.OK.Location = New Point(120, 170)
        Me.OK.Name = "OK"
        Me.OK.Text = "&OK"
        Me.Cancel.DialogResult = DialogResult.Cancel
        Me.Cancel.Location = New Point(205, 170)
        Me.Cancel.Name = "Cancel"
        Me.Cancel.Text = "&Cancel"
        Me.AcceptButton = Me.OK
        Me.CancelButton = Me.Cancel
        Me.ClientSize = New Size(300, 210)
        Me.Controls.Add(Me.lblAddress)
        Me.Controls.Add(Me.txtAddress)
        Me.Controls.Add(Me.lblPrt)
        Me.Controls.Add(Me.txtPrt)
        Me.Controls.Add(Me.lblDmn)
        Me.Controls.Add(Me.txtDmn)
        Me.Controls.Add(Me.UsernameLabel)
        Me.Controls.Add(Me.UsernameTextBox)
        Me.Controls.Add(Me.PasswordLabel)
        Me.Controls.Add(Me.PasswordTextBox)
        Me.Controls.Add(Me.OK)
        Me.Controls.Add(Me.Cancel)
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmLgIn"
        Me.StartPosition = FormStartPosition.CenterParent
        Me.Text = "Proxy Login"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblAddress As Label
    Friend WithEvents txtAddress As TextBox
    Friend WithEvents lblPrt As Label
    Friend WithEvents txtPrt As TextBox
    Friend WithEvents lblDmn As Label
    Friend WithEvents txtDmn As TextBox
    Friend WithEvents UsernameLabel As Label
    Friend WithEvents UsernameTextBox As TextBox
    Friend WithEvents PasswordLabel As Label
    Friend WithEvents PasswordTextBox As TextBox
    Friend WithEvents OK As Button
    Friend WithEvents Cancel As Button

End Class
