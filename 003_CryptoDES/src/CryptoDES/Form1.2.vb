Option Strict On
Option Explicit On
Imports com.CryptoTools


Namespace CryptoDES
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
        'encrypt a normal string to DES
        Dim des As New com.CryptoTools.CryptoDES
        des.DeriveKeyFromPassword(password.Text, Nothing, 1000)   'create des-key from password-string
        des.EncryptText(text_to_encrypt.Text)               'des-encrypt the text-string

        'create Base64 from des-result
        Dim b64 As New CryptoBase64
        Me.text_to_encrypt.Text = b64.Encrypt(des.Result)   'return the result string to the text_to_encrypt textbox
    End Sub

    Private Sub decrypt_btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles decrypt_btn.Click
        'transfer the Base64-encoded string to a DES encoded string
        Dim b64 As New CryptoBase64
        b64.Decrypt(Me.text_to_encrypt.Text)            'Base64 decrypt the text_to_encrypt textbox string

        'decrypt the DES string to a normal string
        Dim des As New com.CryptoTools.CryptoDES
        des.DeriveKeyFromPassword(password.Text, Nothing, 1000)   'create des-key from password-string
        Me.text_to_encrypt.Text = des.DecryptText(b64.Result)   'return the result string to the text_to_encrypt textbox
    End Sub

    Private Sub text_to_encrypt_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles text_to_encrypt.TextChanged

    End Sub
End Class
End Namespace
