Imports System.IO
Imports System.Windows.Forms
Imports Xunit

' The windows share one class, so that their tests never run at the same time.
Public Class WindowTests

    Private Shared Function ShowForm(ByVal form As Form) As Form
        form.Show()
        Return form
    End Function

    ''' <summary>
    ''' Looks the button up by Name among the form's direct child controls; a missing name or a
    ''' control that is not a Button makes the cast or PerformClick throw, failing the test.
    ''' </summary>
    Private Shared Sub Click(ByVal form As Form, ByVal button As String)
        CType(form.Controls(button), Button).PerformClick()
    End Sub

    <Fact>
    Public Sub MD5_window_hashes_typed_text()
        Dim form As Form = ShowForm(New CryptoMD5.Form1())
        ' The line feed checks that a multi-line box is hashed as one string.
        form.Controls("text_to_encrypt").Text = "hello" & vbLf & "world"
        Click(form, "encrypt_btn")
        Assert.Equal("9195d0beb2a889e1be05ed6bb1954837", form.Controls("md5_text").Text)
        form.Close()
    End Sub

    <Fact>
    Public Sub MD5_window_hashes_the_chosen_file_and_skips_when_none_is_chosen()
        Dim file As String = Path.GetTempFileName()
        System.IO.File.WriteAllText(file, "abc")
        Dim form As Form = ShowForm(New CryptoMD5.Form1())
        ' Seeding the result box shows that the first click, with no file name entered, leaves it
        ' unchanged.
        form.Controls("md5_file").Text = "earlier"
        Click(form, "encrypt_file")
        Assert.Equal("earlier", form.Controls("md5_file").Text)
        form.Controls("filename").Text = file
        Click(form, "encrypt_file")
        Assert.Equal("900150983cd24fb0d6963f7d28e17f72", form.Controls("md5_file").Text)
        form.Close()
    End Sub

    <Fact>
    Public Sub MD5_window_Exit_closes_it()
        Dim form As Form = ShowForm(New CryptoMD5.Form1())
        Click(form, "exit_btn")
        ' Close on a form opened with Show disposes it, so IsDisposed proves the Exit button
        ' closed the window.
        Assert.True(form.IsDisposed)
    End Sub

    <Fact>
    Public Sub DES_window_encrypts_decrypts_and_Exit_closes_it()
        Dim text As String = "first line" & vbLf & "second line" & vbLf & "third"
        Dim form As Form = ShowForm(New CryptoDES.Form1())
        Dim password As Control = form.Controls("password")
        Dim box As Control = form.Controls("text_to_encrypt")
        password.Text = "s3cret"
        box.Text = text
        Click(form, "encrypt_btn")
        Dim encrypted As String = box.Text
        Assert.NotEqual(text, encrypted)
        ' The ciphertext must be valid Base64, decoding to exactly 32 bytes for this 30-character
        ' text.
        Assert.Equal(32, Convert.FromBase64String(encrypted).Length)
        Click(form, "decrypt_btn")
        Assert.Equal(text, box.Text)
        ' Restoring the ciphertext and changing the password checks that a wrong password never
        ' yields the original text.
        box.Text = encrypted
        password.Text = "other"
        Click(form, "decrypt_btn")
        Assert.NotEqual(text, box.Text)
        Click(form, "exit_btn")
        Assert.True(form.IsDisposed)
    End Sub

End Class
