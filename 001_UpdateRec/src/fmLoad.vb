Imports System.ComponentModel
Imports System.IO
Imports System.Security.Cryptography
Imports System.Text


' This pops up fmLoad form
Public Class fmLoad
    ''' <summary>
    ''' Holds the first line of RegCode.txt, then is overwritten with the decrypted text that is
    ''' sent to the service.
    ''' </summary>
    Public ID As String = String.Empty
    Dim strResult As String
    ''' <summary>
    ''' Takes the first 8 characters of sDecrKey as UTF-8 bytes for the DES key, decodes strText
    ''' from Base64, and writes it through a decryptor into memory; FlushFinalBlock processes the
    ''' last block and removes padding. On any exception the exception's Message text is returned in
    ''' place of plaintext.
    ''' </summary>
    Private Function Decrypt(ByVal strText As String, ByVal sDecrKey As String) As String
        Dim byKey() As Byte = {}
        Dim IV() As Byte = {&H12, &H34, &H56, &H78, &H90, &HAB, &HCD, &HEF}
        Dim inputByteArray(strText.Length) As Byte

        Try
            byKey = System.Text.Encoding.UTF8.GetBytes(Strings.Left(sDecrKey, 8))
            Dim des As New DESCryptoServiceProvider()
            inputByteArray = Convert.FromBase64String(strText)
            Dim ms As New MemoryStream()
            Dim cs As New CryptoStream(ms, des.CreateDecryptor(byKey, IV), CryptoStreamMode.Write)
            cs.Write(inputByteArray, 0, inputByteArray.Length)
            cs.FlushFinalBlock()
            Dim encoding As System.Text.Encoding = System.Text.Encoding.UTF8
            Return encoding.GetString(ms.ToArray())
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function


    
    ''' <summary>
    ''' Runs on the worker thread: reads RegCode.txt, ends the process at once through End if the
    ''' file is absent, decrypts, queries the service and leaves the reply in strResult for
    ''' RunWorkerCompleted.
    ''' </summary>
    Private Sub BackgroundWorker1_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        Try
            If File.Exists(My.Application.Info.DirectoryPath + "\RegCode.txt") Then
                Using sr As StreamReader = New StreamReader(My.Application.Info.DirectoryPath + "\RegCode.txt")

                    ID = sr.ReadLine
                    sr.Close()

                End Using
            Else
                End
            End If

            ID = Decrypt(ID, "YOUR_DES_KEY")


            'be sure to change the project url of web ref
            Dim obj As New ServiceReference1.Service1Client
            strResult = obj.EasyPFT_IsActivate(ID)
        Catch ex As Exception
            ' strResult stays Nothing here, so RunWorkerCompleted takes its error branch.
            MsgBox("Application cannot connect to server.", MsgBoxStyle.Information, "connection fail")
        End Try
        
    End Sub

    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        ' The reply is read as "flag|number", e.g. "True|42" gives True, and then activationID 42;
        ' AndAlso skips the Split when strResult is Nothing, which counts as not activated.
        Dim isActivated As Boolean = strResult IsNot Nothing AndAlso CBool(strResult.Split("|")(0))
        If isActivated = True Then

            fmezNAPFA.activationID = CInt(strResult.Split("|")(1))
            Me.Hide()
            fmezNAPFA.Show()

        Else
            MessageBox.Show(Me, "There's a problem connecting to the server, please try again.", "Connection Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End


        End If
    End Sub


    
	
	''' <summary>
	''' Only warns; the application is ended by DoWork, which checks the same file through
	''' My.Application.Info.DirectoryPath.
	''' </summary>
	Private Sub fmLoad_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If File.Exists(Application.StartupPath + "\RegCode.txt") = False Then
            MsgBox("Please, register application first." & vbNewLine & "Here is the instruction: " & vbNewLine & "1. Press windows button on Keyboard." & vbNewLine & "2. Select All Programs" & vbNewLine & "3. Choose Quadevel and Select EzNAPFA" & vbNewLine & "4. Click Register.", MsgBoxStyle.Information, "")
        End If
	End Sub

    ''' <summary>
    ''' Starting on Paint lets the form draw first; Paint can fire repeatedly, and IsBusy stops a
    ''' second run while one is in progress.
    ''' </summary>
    Private Sub fmLoad_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint

        If Not BackgroundWorker1.IsBusy Then
            BackgroundWorker1.RunWorkerAsync()
        End If

    End Sub
End Class
