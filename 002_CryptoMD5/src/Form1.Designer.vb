Namespace CryptoMD5
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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
    Friend WithEvents exit_btn As System.Windows.Forms.Button
    Friend WithEvents encrypt_btn As System.Windows.Forms.Button
    Friend WithEvents text_to_encrypt As System.Windows.Forms.TextBox
    Friend WithEvents md5_text As System.Windows.Forms.TextBox
    Friend WithEvents md5_file As System.Windows.Forms.TextBox
    Friend WithEvents encrypt_file As System.Windows.Forms.Button
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents filename As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents text_label As System.Windows.Forms.Label
    Friend WithEvents file_label As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.exit_btn = New System.Windows.Forms.Button()
        Me.encrypt_btn = New System.Windows.Forms.Button()
        Me.text_to_encrypt = New System.Windows.Forms.TextBox()
        Me.md5_text = New System.Windows.Forms.TextBox()
        Me.md5_file = New System.Windows.Forms.TextBox()
        Me.encrypt_file = New System.Windows.Forms.Button()
        Me.Splitter1 = New System.Windows.Forms.Splitter()
        Me.filename = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.text_label = New System.Windows.Forms.Label()
        Me.file_label = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'exit_btn
        '
        Me.exit_btn.Location = New System.Drawing.Point(440, 360)
        Me.exit_btn.Name = "exit_btn"
        Me.exit_btn.TabIndex = 8
        Me.exit_btn.Text = "Exit"
        '
        'encrypt_btn
        '
        Me.encrypt_btn.Location = New System.Drawing.Point(440, 216)
        Me.encrypt_btn.Name = "encrypt_btn"
        Me.encrypt_btn.TabIndex = 7
        Me.encrypt_btn.Text = "Encrypt"
        '
        'text_to_encrypt
        '
        Me.text_to_encrypt.AcceptsReturn = True
        Me.text_to_encrypt.Location = New System.Drawing.Point(16, 32)
        Me.text_to_encrypt.Multiline = True
        Me.text_to_encrypt.Name = "text_to_encrypt"
        Me.text_to_encrypt.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.text_to_encrypt.Size = New System.Drawing.Size(496, 168)
        Me.text_to_encrypt.TabIndex = 6
        Me.text_to_encrypt.Text = ""
        '
        'md5_text
        '
        Me.md5_text.Location = New System.Drawing.Point(16, 216)
        Me.md5_text.Name = "md5_text"
        Me.md5_text.Size = New System.Drawing.Size(408, 20)
        Me.md5_text.TabIndex = 9
        Me.md5_text.Text = ""
        '
        'md5_file
        '
        Me.md5_file.Location = New System.Drawing.Point(16, 312)
        Me.md5_file.Name = "md5_file"
        Me.md5_file.Size = New System.Drawing.Size(408, 20)
        Me.md5_file.TabIndex = 9
        Me.md5_file.Text = ""
        '
        'encrypt_file
        '
        Me.encrypt_file.Location = New System.Drawing.Point(440, 312)
        Me.encrypt_file.Name = "encrypt_file"
        Me.encrypt_file.TabIndex = 7
        Me.encrypt_file.Text = "Encrypt"
        '
        'Splitter1
        '
        Me.Splitter1.Location = New System.Drawing.Point(0, 0)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(3, 398)
        Me.Splitter1.TabIndex = 10
        Me.Splitter1.TabStop = False
        '
        'filename
        '
        Me.filename.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.filename.Location = New System.Drawing.Point(16, 280)
        Me.filename.Name = "filename"
        Me.filename.Size = New System.Drawing.Size(408, 24)
        Me.filename.TabIndex = 11
        Me.filename.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(440, 280)
        Me.Button1.Name = "Button1"
        Me.Button1.TabIndex = 12
        Me.Button1.Text = "Browse"
        '
        'text_label
        '
        Me.text_label.Location = New System.Drawing.Point(16, 16)
        Me.text_label.Name = "text_label"
        Me.text_label.Size = New System.Drawing.Size(100, 16)
        Me.text_label.TabIndex = 13
        Me.text_label.Text = "Text to encode"
        '
        'file_label
        '
        Me.file_label.Location = New System.Drawing.Point(16, 264)
        Me.file_label.Name = "file_label"
        Me.file_label.Size = New System.Drawing.Size(100, 16)
        Me.file_label.TabIndex = 14
        Me.file_label.Text = "File to encode"
        '
        'Form1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(528, 398)
        Me.Controls.Add(Me.file_label)
        Me.Controls.Add(Me.text_label)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.filename)
        Me.Controls.Add(Me.Splitter1)
        Me.Controls.Add(Me.md5_text)
        Me.Controls.Add(Me.exit_btn)
        Me.Controls.Add(Me.encrypt_btn)
        Me.Controls.Add(Me.text_to_encrypt)
        Me.Controls.Add(Me.md5_file)
        Me.Controls.Add(Me.encrypt_file)
        Me.Name = "Form1"
        Me.Text = "VB.Net - CryptoMD5"
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
