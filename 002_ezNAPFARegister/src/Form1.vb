Imports System.ServiceModel
Imports System.Security.Cryptography
Imports System.IO

Public Class Form1
    ''' <summary>
    ''' Filled on the background worker thread by the service call in bgwrker_DoWork and read in
    ''' bgwrker_RunWorkerCompleted, so it is meant to be read only after the worker finishes.
    ''' </summary>
    Dim strResult As String

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        End
    End Sub

    ''' <summary>
    ''' Moves focus to the next serial box once a box holds more than four characters; typing
    ''' "ABCDE" into txtOne gives length 5, so txtTwo is selected, and txtFive passes focus to
    ''' txtCode.
    ''' </summary>
    Private Sub textbox_change(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtOne.TextChanged, txtTwo.TextChanged, txtThree.TextChanged, txtFour.TextChanged, txtFive.TextChanged
        Dim tb As TextBox = CType(sender, TextBox)
        If tb.Text.Length > 4 Then
            Select Case tb.Name
                Case "txtOne" : txtTwo.Select()
                Case "txtTwo" : txtThree.Select()
                Case "txtThree" : txtFour.Select()
                Case "txtFour" : txtFive.Select()
                Case "txtFive" : txtCode.Select()
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Uses only the first eight characters of strEncrKey as the DES key, encrypts the UTF-8 bytes
    ''' of strText, and returns the result as Base64.
    ''' </summary>
    Private Function Encrypt(ByVal strText As String, ByVal strEncrKey As String) As String
        Dim byKey() As Byte = {}
        ' This IV must stay identical to the one in Decrypt, or text encrypted here will not
        ' decrypt there.
        Dim IV() As Byte = {&H12, &H34, &H56, &H78, &H90, &HAB, &HCD, &HEF}

        Try
            'create empty array
            Dim byteStream() As Byte = {}

            'convert to byte array
            byKey = System.Text.Encoding.UTF8.GetBytes(Strings.Left(strEncrKey, 8))

            'create new
            Dim des As New DESCryptoServiceProvider

            'convert text to byte array
            byteStream = System.Text.Encoding.UTF8.GetBytes(strText)

            ' Collects the ciphertext; after FlushFinalBlock pads to whole 8-byte blocks, a
            ' 25-byte serial becomes 32 bytes, which is 44 Base64 characters.
            Dim ms As New MemoryStream

            'memoryStream -> DESCrypto -> stream
            Dim cs As New CryptoStream(ms, des.CreateEncryptor(byKey, IV), CryptoStreamMode.Write)

            'write text to crypto stream.
            cs.Write(byteStream, 0, byteStream.Length)

            'flush stream
            cs.FlushFinalBlock()

            'return to base 64 string
            Encrypt = Convert.ToBase64String(ms.ToArray)
        Catch ex As Exception
            ' On any error the exception message is returned in place of ciphertext, so callers
            ' get a string either way.
            Encrypt = ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Reverses Encrypt with the same eight-character key rule and IV, turning Base64 ciphertext
    ''' back into UTF-8 text.
    ''' </summary>
    Private Function Decrypt(ByVal strText As String, ByVal sDecrKey As String) As String
        Dim byKey As Byte() = {}
        Dim IV As Byte() = {&H12, &H34, &H56, &H78, &H90, &HAB, &HCD, &HEF}
        Dim inputByteArray(strText.Length) As Byte

        Try
            'convert key to byte array
            byKey = System.Text.Encoding.UTF8.GetBytes(Strings.Left(sDecrKey, 8))

            'create new
            Dim des As New DESCryptoServiceProvider

            ' Input that is not valid Base64 throws here and ends up as the returned message
            ' through the Catch below.
            inputByteArray = Convert.FromBase64String(strText)
            Dim ms As New MemoryStream

            'probably to create stream for decryption
            Dim cs As New CryptoStream(ms, des.CreateDecryptor(byKey, IV), CryptoStreamMode.Write)
            cs.Write(inputByteArray, 0, inputByteArray.Length)

            'flush stream
            cs.FlushFinalBlock()

            'for unicode
            Dim encoding As System.Text.Encoding = System.Text.Encoding.UTF8

            'return back to normal
            Decrypt = encoding.GetString(ms.ToArray)
        Catch ex As Exception
            Decrypt = ex.Message
        End Try
    End Function

    Private Sub btnRegister_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRegister.Click
        ' Requires exactly five characters in each serial box and four in txtCode before anything
        ' is written or sent.
        If txtOne.Text.Length <> 5 Or txtTwo.Text.Length <> 5 Or txtThree.Text.Length <> 5 Or txtFour.Text.Length <> 5 Or txtFive.Text.Length <> 5 Or txtCode.Text.Length <> 4 Then
            MsgBox("Sorry, cannot register." + vbNewLine + "Please key in correct serial number.", MsgBoxStyle.Information, "Register")
            Exit Sub
        End If

        lblLoading.Visible = True
        ' The school code is saved before the serial is checked, so SchoolCode.txt is written even
        ' when registration later fails.
        WriteCode(txtCode.Text)
        ' Hands the service call to the background worker so the form stays responsive while
        ' lblLoading is shown.
        bgwrker.RunWorkerAsync()
    End Sub

    Private Sub bgwrker_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgwrker.DoWork
        ' Joins the five trimmed boxes into one serial, normally 25 characters.
        Dim strKey As String = txtOne.Text.Trim & txtTwo.Text.Trim & txtThree.Text.Trim & txtFour.Text.Trim & txtFive.Text.Trim
        Dim obj As New ServiceReference1.Service1Client
        strResult = obj.EasyPFT_IsActivate(strKey)
    End Sub

    Private Sub bgwrker_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgwrker.RunWorkerCompleted
        lblLoading.Visible = False

        ' Only the field before the first "|" decides the outcome; "TRUE|..." registers, and a
        ' value other than TRUE or FALSE shows no message at all.
        Select Case (strResult.Split("|"))(0)
            Case "FALSE"
                MessageBox.Show(Me, "Registration failed. Please, key in correct registration number.", "Register", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtOne.Focus()

            Case "TRUE"
                Dim strKey As String = txtOne.Text.Trim & txtTwo.Text.Trim & txtThree.Text.Trim & txtFour.Text.Trim & txtFive.Text.Trim
                ' The saved serial is encrypted with Encrypt, so reading it back needs Decrypt
                ' with the same key string.
                Dim enkey As String = Encrypt(strKey, "ENCRYPTION_KEY_PLACEHOLDER")

                Try
                    ' False overwrites any existing RegCode.txt instead of appending.
                    Dim sw As New StreamWriter(Application.StartupPath + "\RegCode.txt", False)
                    sw.WriteLine(enkey)
                    sw.Close()
                    MsgBox("ezNAPFA had been registered.", MsgBoxStyle.Information, "Register")
                    End
                Catch ex As Exception
                    MsgBox("You do not have the necessary permission to perform this operation" + vbNewLine + "Please make sure you have write permission to the installed folder", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Register")
                    End
                End Try
        End Select
    End Sub

    ''' <summary>
    ''' Overwrites SchoolCode.txt in the application folder; if that fails it warns and ends the
    ''' program, so the service call never starts.
    ''' </summary>
    Private Sub WriteCode(ByVal strCode As String)
        Try
            Dim sw As New StreamWriter(Application.StartupPath + "\SchoolCode.txt", False)
            sw.WriteLine(strCode)
            sw.Close()
        Catch ex As Exception
            MsgBox("You do not have the necessary permission to perform this operation" + vbNewLine + "Please make sure you have write permission to the installed folder", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Register")
            End
        End Try
    End Sub

End Class
