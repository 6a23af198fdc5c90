' Shows a form that sends typed text or a chosen file path to com.CryptoTools.CryptoMD5 and
' displays the string it returns; the browse button only fills the path box, which the file button
' then reads.
Namespace CryptoMD5
Public Class Form1

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub exit_btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles exit_btn.Click
        Me.Close()
    End Sub

    Private Sub encrypt_btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles encrypt_btn.Click
        ' A new instance is created on each click, and the form keeps none between clicks.
        Dim crypto As New com.CryptoTools.CryptoMD5()

        md5_text.Text = crypto.EncryptText(text_to_encrypt.Text)
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim openFile As OpenFileDialog = New OpenFileDialog()
        Dim dlgres As DialogResult

        dlgres = openFile.ShowDialog

        ' Cancelling the dialog leaves any earlier path in place.
        If (dlgres = DialogResult.OK) Then
            filename.Text = openFile.FileName()
        End If
    End Sub

    Private Sub encrypt_file_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles encrypt_file.Click
        ' An empty path box skips the call and leaves md5_file unchanged, while any typed text is
        ' passed unchecked.
        If (filename.Text.Length > 0) Then
            Dim crypto As New com.CryptoTools.CryptoMD5()

            md5_file.Text = crypto.EncryptFile(filename.Text)
        End If
    End Sub
End Class
End Namespace
