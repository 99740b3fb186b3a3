Imports System.IO
Imports System.Security.Cryptography
Imports System.Text

Public Class launcher

    ''' <summary>
    ''' Secret text whose MD5 digest becomes the TripleDES key in both ssEncrypt and ssDecrypt, so a
    ''' file must be read back with the same value it was written with.
    ''' </summary>
    Dim myKey As String = "<encryption-key>"
    ''' <summary>
    ''' Joined straight onto each file name with no separator added, so it must end with a
    ''' backslash; this value gives "D:\addboot.txt".
    ''' </summary>
    Dim regPath As String = "D:\"
    ''' <summary>
    ''' Every Write method stores Base64 ciphertext and every Read method decrypts only while this
    ''' is True, so it must hold the same value at write time and read time.
    ''' </summary>
    Dim crypting As Boolean = True

    ''' <summary>
    ''' Shared by both cipher methods, which set its key and mode again before each use.
    ''' </summary>
    Dim cryptDES3 As New TripleDESCryptoServiceProvider
    Dim cryptMD5Hash As New MD5CryptoServiceProvider

    Dim flag As String = "a"

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        System.Diagnostics.Process.Start("http://www.videoshop.example/best-video-converter.htm")
    End Sub

    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub launcher_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' Reverses ssEncrypt by decoding Base64 to bytes, decrypting in ECB mode with the MD5-derived
    ''' key and reading the result as ASCII; input that is not valid Base64 makes FromBase64String
    ''' throw.
    ''' </summary>
    Private Function ssDecrypt(ByVal myString As String) As String
        cryptDES3.Key = cryptMD5Hash.ComputeHash(ASCIIEncoding.ASCII.GetBytes(myKey))
        cryptDES3.Mode = CipherMode.ECB
        Dim crptTrasform As ICryptoTransform
        Dim plainText As Byte()
        crptTrasform = cryptDES3.CreateDecryptor
        ' Read methods pass the whole file, including the line break WriteLine added, and
        ' FromBase64String skips that whitespace.
        plainText = Convert.FromBase64String(myString)
        Dim cipherText As String = ASCIIEncoding.ASCII.GetString(crptTrasform.TransformFinalBlock(plainText, 0, plainText.Length))
        Return cipherText
    End Function

    ''' <summary>
    ''' ASCII-encodes the text, so characters outside ASCII become '?' and do not survive a round
    ''' trip, then encrypts with the same key and mode and returns Base64.
    ''' </summary>
    Private Function ssEncrypt(ByVal myString As String) As String
        cryptDES3.Key = cryptMD5Hash.ComputeHash(ASCIIEncoding.ASCII.GetBytes(myKey))
        cryptDES3.Mode = CipherMode.ECB
        Dim crptTrasform As ICryptoTransform
        Dim plainText As Byte()
        crptTrasform = cryptDES3.CreateEncryptor
        Dim plaintText As New ASCIIEncoding
        plainText = ASCIIEncoding.ASCII.GetBytes(myString)
        ' Output is padded to whole 8-byte blocks, so 5 input bytes give 8 cipher bytes and 12
        ' Base64 characters.
        Dim cipherText As String = Convert.ToBase64String(crptTrasform.TransformFinalBlock(plainText, 0, plainText.Length))
        Return cipherText
    End Function

    ''' <summary>
    ''' File.OpenText throws if the file does not exist yet.
    ''' </summary>
    Private Function ReadAddBoot() As String
        Dim filReader As StreamReader
        filReader = File.OpenText(regPath & "addboot.txt")
        Dim readString As String = filReader.ReadToEnd()
        If crypting = True Then
            readString = ssDecrypt(readString)
        End If
        filReader.Close()
        Return readString
    End Function

    ''' <summary>
    ''' Creates or overwrites the file with a single line, and the return value is always an empty
    ''' string.
    ''' </summary>
    Private Function WriteAddBoot(ByVal Writestring As String) As String
        Dim filWriter As StreamWriter
        filWriter = File.CreateText(regPath & "addboot.txt")
        If crypting = True Then
            Writestring = ssEncrypt(Writestring)
        End If
        filWriter.WriteLine(Writestring)
        filWriter.Close()
        filWriter = Nothing
        Return ""
    End Function

    Private Function ReadGetBoot() As String
        Dim filReader As StreamReader
        filReader = File.OpenText(regPath & "getboot.txt")
        Dim readString As String = filReader.ReadToEnd()
        If crypting = True Then
            readString = ssDecrypt(readString)
        End If
        filReader.Close()
        Return readString
    End Function

    Private Function WriteGetBoot(ByVal Writestring As String) As String
        Dim filWriter As StreamWriter
        filWriter = File.CreateText(regPath & "getboot.txt")
        If crypting = True Then
            Writestring = ssEncrypt(Writestring)
        End If
        filWriter.WriteLine(Writestring)
        filWriter.Close()
        Return ""
    End Function

    Private Function ReadQueBoot() As String
        Dim filReader As StreamReader
        filReader = File.OpenText(regPath & "queboot.txt")
        Dim readString As String = filReader.ReadToEnd()
        If crypting = True Then
            readString = ssDecrypt(readString)
        End If
        filReader.Close()
        Return readString
    End Function

    Private Function WriteQueBoot(ByVal Writestring As String) As String
        Dim filWriter As StreamWriter
        filWriter = File.CreateText(regPath & "queboot.txt")
        If crypting = True Then
            Writestring = ssEncrypt(Writestring)
        End If
        filWriter.WriteLine(Writestring)
        filWriter.Close()
        Return ""
    End Function

    ''' <summary>
    ''' Hides this form instead of closing it, then shows the MainForm default instance.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Hide()
        MainForm.Show()
    End Sub
End Class
