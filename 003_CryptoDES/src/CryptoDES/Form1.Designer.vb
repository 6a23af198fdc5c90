Namespace CryptoDES
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents password As System.Windows.Forms.TextBox
    Friend WithEvents password_label As System.Windows.Forms.Label
    Friend WithEvents text_to_encrypt As System.Windows.Forms.TextBox
    Friend WithEvents decrypt_btn As System.Windows.Forms.Button
    Friend WithEvents encrypt_btn As System.Windows.Forms.Button
    Friend WithEvents exit_btn As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.password = New System.Windows.Forms.TextBox()
        Me.password_label = New System.Windows.Forms.Label()
        Me.text_to_encrypt = New System.Windows.Forms.TextBox()
        Me.decrypt_btn = New System.Windows.Forms.Button()
        Me.encrypt_btn = New System.Windows.Forms.Button()
        Me.exit_btn = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'password
        '
        Me.password.Location = New System.Drawing.Point(16, 32)
        Me.password.Name = "password"
        Me.password.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.password.Size = New System.Drawing.Size(216, 20)
        Me.password.TabIndex = 1
        Me.password.Text = ""
        '
        'password_label
        '
        Me.password_label.Location = New System.Drawing.Point(16, 16)
        Me.password_label.Name = "password_label"
        Me.password_label.Size = New System.Drawing.Size(120, 16)
        Me.password_label.TabIndex = 1
        Me.password_label.Text = "Encryption password"
        '
        'text_to_encrypt
        '
        Me.text_to_encrypt.AcceptsReturn = True
        Me.text_to_encrypt.Location = New System.Drawing.Point(16, 64)
        Me.text_to_encrypt.Multiline = True
        Me.text_to_encrypt.Name = "text_to_encrypt"
        Me.text_to_encrypt.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.text_to_encrypt.Size = New System.Drawing.Size(496, 168)
        Me.text_to_encrypt.TabIndex = 2
        Me.text_to_encrypt.Text = ""
        '
        'decrypt_btn
        '
        Me.decrypt_btn.Location = New System.Drawing.Point(360, 248)
        Me.decrypt_btn.Name = "decrypt_btn"
        Me.decrypt_btn.TabIndex = 4
        Me.decrypt_btn.Text = "Decrypt"
        '
        'encrypt_btn
        '
        Me.encrypt_btn.Location = New System.Drawing.Point(280, 248)
        Me.encrypt_btn.Name = "encrypt_btn"
        Me.encrypt_btn.TabIndex = 3
        Me.encrypt_btn.Text = "Encrypt"
        '
        'exit_btn
        '
        Me.exit_btn.Location = New System.Drawing.Point(440, 248)
        Me.exit_btn.Name = "exit_btn"
        Me.exit_btn.TabIndex = 5
        Me.exit_btn.Text = "Exit"
        '
        'Form1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(528, 286)
        Me.Controls.Add(Me.exit_btn)
        Me.Controls.Add(Me.encrypt_btn)
        Me.Controls.Add(Me.decrypt_btn)
        Me.Controls.Add(Me.text_to_encrypt)
        Me.Controls.Add(Me.password_label)
        Me.Controls.Add(Me.password)
        Me.Name = "Form1"
        Me.Text = "VB.Net - CryptoDES"
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
