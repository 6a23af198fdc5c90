Option Strict On
Option Explicit On
Imports com.CryptoTools


Namespace CryptoDES
Partial Public Class Form1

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
        'Encrypt
        'encrypt a normal string to DES
        Dim objCrypto As New com.CryptoTools.CryptoDES
        'create des-key from password-string, then des-encrypt the text-string
        objCrypto.DeriveKeyFromPassword(Me.password.Text, Nothing, 1000)
        objCrypto.EncryptText(Me.text_to_encrypt.Text)

        'We encrypted, now we encode it with BASE64 so that we can save it like a normal text. Try it with RAW and see what I mean.
        'OBS: The encrypted text goes as BASE64 in the text_to_encrypt textbox.
        Dim objBase64 As New com.CryptoTools.CryptoBase64
        Me.text_to_encrypt.Text = objBase64.Encrypt(objCrypto.Result)
    End Sub

    Private Sub decrypt_btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles decrypt_btn.Click
        'First we need to do some Base64 decoding (decrypt).
        'transfer the Base64-encoded string to a DES encoded string
        Dim objBase64 As New com.CryptoTools.CryptoBase64
        objBase64.Decrypt(Me.text_to_encrypt.Text)

        'Decrypt
        'decrypt the DES string to a normal string
        Dim objCrypto As New com.CryptoTools.CryptoDES
        objCrypto.DeriveKeyFromPassword(Me.password.Text, Nothing, 1000)
        Me.text_to_encrypt.Text = objCrypto.DecryptText(objBase64.Result)
    End Sub

    Private Sub text_to_encrypt_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles text_to_encrypt.TextChanged

    End Sub

End Class
End Namespace
