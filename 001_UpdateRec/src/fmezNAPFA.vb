Imports System.IO
Imports System.Security.Cryptography
Imports System.Text
''' <summary>
''' A form whose button handlers share schoolCode, activationID and the folder dialog fbd. Each
''' handler reads a folder of CSV files on its own, so they can run in any order, except that
''' bnDownload_Click needs the testdate.txt that an earlier upload saved into the same folder.
''' </summary>
Public Class fmezNAPFA
    ''' <summary>
    ''' Stamped onto every student and RFID record built by the upload, download and report
    ''' handlers; it holds -1 until something assigns it.
    ''' </summary>
    Public activationID As Integer = -1
    ''' <summary>
    ''' schoolCode is filled from the first line of SchoolCode.txt in fmezNAPFA_Load and is the
    ''' value Authenticated hashes before any upload.
    ''' </summary>
    Public schoolCode, dataDir As String

    ''' <summary>
    ''' Reverses Encrypt when given the same passphrase, salt, iteration count, IV and key size. The
    ''' key is derived again with PBKDF2 (Rfc2898DeriveBytes), the Base64 text is decoded, and a
    ''' Rijndael decryptor in CBC mode reads the plaintext back through a CryptoStream.
    ''' </summary>
    Public Shared Function Decrypt(ByVal cipherText As String, ByVal passPhrase As String, ByVal saltValue As String, ByVal hashAlgorithm As String, ByVal passwordIterations As Integer, ByVal initVector As String, ByVal keySize As Integer) As String
        Dim initVectorBytes As Byte()
        ' The IV string is taken as ASCII bytes and must give exactly 16 bytes, the default
        ' Rijndael block size, or CreateDecryptor throws.
        initVectorBytes = Encoding.ASCII.GetBytes(initVector)
        Dim saltValueBytes As Byte()
        saltValueBytes = Encoding.ASCII.GetBytes(saltValue)
        Dim cipherTextBytes As Byte()
        cipherTextBytes = Convert.FromBase64String(cipherText)
        Dim password As Rfc2898DeriveBytes
        password = New Rfc2898DeriveBytes(passPhrase, saltValueBytes, passwordIterations)
        Dim keyBytes As Byte()
        ' keySize is in bits, so 256 gives 256 / 8 = 32 key bytes; the division yields a Double
        ' that is converted to the Integer count GetBytes expects.
        keyBytes = password.GetBytes(keySize / 8)
        Dim symmetricKey As RijndaelManaged
        symmetricKey = New RijndaelManaged
        symmetricKey.Mode = CipherMode.CBC
        Dim decryptor As ICryptoTransform
        decryptor = symmetricKey.CreateDecryptor(keyBytes, initVectorBytes)
        Dim memStream As MemoryStream
        memStream = New MemoryStream(cipherTextBytes)
        Dim cryptStream As CryptoStream
        cryptStream = New CryptoStream(memStream, decryptor, CryptoStreamMode.Read)
        Dim plainTextBytes As Byte()
        ' Under CBC with padding the plaintext is never longer than the ciphertext, so a buffer of
        ' the ciphertext's length is large enough; the stream strips the padding and
        ' decryptedByteCount tells how much of the buffer holds real text.
        ReDim plainTextBytes(cipherTextBytes.Length - 1)
        Dim decryptedByteCount As Integer
        decryptedByteCount = cryptStream.Read(plainTextBytes, 0, plainTextBytes.Length)
        memStream.Close()
        cryptStream.Close()
        Dim plainText As String
        ' Only the first decryptedByteCount bytes are decoded, so the zero-filled tail of the
        ' buffer never reaches the returned string.
        plainText = Encoding.UTF8.GetString(plainTextBytes, 0, decryptedByteCount)
        Return plainText
    End Function
    ''' <summary>
    ''' Produces the Base64 text that Decrypt reverses and that bnDelete_Click sends to the server.
    ''' The UTF-8 plaintext is encrypted with Rijndael in CBC mode, using a PBKDF2 key built from
    ''' passPhrase, the ASCII salt and passwordIterations, plus an IV made from the ASCII initVector
    ''' string.
    ''' </summary>
    Public Shared Function Encrypt(ByVal plainText As String, ByVal passPhrase As String, ByVal saltValue As String, ByVal hashAlgorithm As String, ByVal passwordIterations As Integer, ByVal initVector As String, ByVal keySize As Integer) As String
        Dim initVectorBytes As Byte()
        initVectorBytes = Encoding.ASCII.GetBytes(initVector)
        Dim saltValueBytes As Byte()
        saltValueBytes = Encoding.ASCII.GetBytes(saltValue)
        Dim plainTextBytes As Byte()
        plainTextBytes = Encoding.UTF8.GetBytes(plainText)
        Dim password As Rfc2898DeriveBytes
        password = New Rfc2898DeriveBytes(passPhrase, saltValueBytes, passwordIterations)
        Dim keyBytes As Byte()
        ' As in Decrypt, 256 bits becomes a 32-byte key; both methods must derive the key the same
        ' way for a round trip to work.
        keyBytes = password.GetBytes(keySize / 8)
        Dim symmetricKey As RijndaelManaged
        symmetricKey = New RijndaelManaged
        symmetricKey.Mode = CipherMode.CBC
        Dim encryptor As ICryptoTransform
        encryptor = symmetricKey.CreateEncryptor(keyBytes, initVectorBytes)
        Dim memStream As MemoryStream
        memStream = New MemoryStream
        Dim cryptStream As CryptoStream
        cryptStream = New CryptoStream(memStream, encryptor, CryptoStreamMode.Write)
        cryptStream.Write(plainTextBytes, 0, plainTextBytes.Length)
        ' FlushFinalBlock writes the last padded block; reading memStream before this call would
        ' lose that block and the output could not be decrypted.
        cryptStream.FlushFinalBlock()
        Dim cipherTextBytes As Byte()
        cipherTextBytes = memStream.ToArray()
        memStream.Close()
        cryptStream.Close()
        Dim cipherText As String
        ' Base64 turns the binary ciphertext into text that can travel as a plain string parameter
        ' to the web service.
        cipherText = Convert.ToBase64String(cipherTextBytes)
        Return cipherText
    End Function

    ''' <summary>
    ''' Frees the COM reference to Excel taken in bnGenerate_Click so the Excel process can end
    ''' after Quit. The Finally block forces a garbage collection whether or not ReleaseComObject
    ''' throws, and any exception from the release is swallowed.
    ''' </summary>
    Private Sub releaseObject(ByVal obj As Object)
        Try
            System.Runtime.InteropServices.Marshal.ReleaseComObject(obj)
            obj = Nothing
        Catch ex As Exception
            obj = Nothing
        Finally
            System.GC.Collect()
        End Try
    End Sub
    ''' <summary>
    ''' Checks the school code against a registration code. The code is hashed with HMAC-SHA256
    ''' under a fixed key, cut down to a 25-character uppercase string, and compared with the
    ''' decrypted first line of RegCode.txt. It returns True only on an exact match, and any
    ''' exception along the way gives False.
    ''' </summary>
    Private Function Authenticated(ByVal strSchoolCode As String) As Boolean
        Try
            Dim key() As Byte = System.Text.Encoding.Default.GetBytes("REGISTRATION_KEY_PLACEHOLDER")
            Dim data() As Byte = System.Text.Encoding.Default.GetBytes(strSchoolCode)
            Dim strRegCode As String

            Using hmacAlg As KeyedHashAlgorithm = KeyedHashAlgorithm.Create("HMACSHA256")
                Dim hashvalue() As Byte
                hmacAlg.Key = key
                hashvalue = hmacAlg.ComputeHash(data)
                strRegCode = Convert.ToBase64String(hashvalue)
            End Using
            ' Base64 of the 32-byte hash is 44 characters ending in one "=". After "+", "/" and
            ' "=" are stripped (Base64 never yields "-"), the characters at indexes 3 through 27
            ' are kept and uppercased. If stripping leaves fewer than 28 characters, Substring
            ' throws and the Catch returns False.
            strRegCode = strRegCode.Replace("+", "").Replace("-", "").Replace("/", "").Replace("=", "").Substring(3, 25).ToUpper
            Dim SchoolRegCode As String
            ' A missing RegCode.txt ends the whole application through End rather than returning
            ' False, so no message is shown.
            If IO.File.Exists(My.Application.Info.DirectoryPath & "\RegCode.txt") Then
                Using srReader As StreamReader = New StreamReader(My.Application.Info.DirectoryPath & "\RegCode.txt")
                    ' Only the first line is read. An empty file gives Nothing, which makes
                    ' DecryptCC throw on strText.Length, and Authenticated then returns False
                    ' through its Catch.
                    SchoolRegCode = srReader.ReadLine()
                    srReader.Close()
                End Using
            Else
                End
            End If

            ' The stored registration code is DES-encrypted, so it is decrypted before the
            ' comparison. The comparison is case-sensitive against the uppercased hash string.
            If strRegCode = DecryptCC(SchoolRegCode, "REGCODE_KEY_PLACEHOLDER") Then
                Return True
            End If
        Catch ex As Exception
            Return False
        End Try
        Return False
    End Function
    ''' <summary>
    ''' Decrypts a Base64 DES ciphertext and returns UTF-8 text, using the first 8 characters of
    ''' sDecrKey as the key and a fixed 8-byte IV. Errors are not thrown: the exception message is
    ''' returned in place of the plaintext, so a caller that compares the result just sees a
    ''' different string.
    ''' </summary>
    Private Function DecryptCC(ByVal strText As String, ByVal sDecrKey As String) As String
        Dim byKey() As Byte = {}
        Dim IV() As Byte = {&H12, &H34, &H56, &H78, &H90, &HAB, &HCD, &HEF}
        ' This buffer is replaced by the decoded Base64 bytes before use. Because strText.Length
        ' is read here, outside the Try, a Nothing input throws to the caller instead of being
        ' caught below.
        Dim bytInput(0 To strText.Length) As Byte
        Try
            ' DES needs exactly 8 key bytes. Strings.Left trims longer keys, while a key shorter
            ' than 8 ASCII characters gives too few bytes and CreateDecryptor throws into the
            ' Catch.
            byKey = System.Text.Encoding.UTF8.GetBytes(Strings.Left(sDecrKey, 8))
            Dim des As New System.Security.Cryptography.DESCryptoServiceProvider()
            bytInput = Convert.FromBase64String(strText)
            Dim ms As New System.IO.MemoryStream()
            Dim cs As New System.Security.Cryptography.CryptoStream(ms, des.CreateDecryptor(byKey, IV), System.Security.Cryptography.CryptoStreamMode.Write)
            cs.Write(bytInput, 0, bytInput.Length)
            ' FlushFinalBlock checks and removes the padding; a wrong key or damaged input usually
            ' shows up here as a CryptographicException.
            cs.FlushFinalBlock()
            Dim enc As System.Text.Encoding = System.Text.Encoding.UTF8
            Return enc.GetString(ms.ToArray())
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function
    ''' <summary>
    ''' Uploads the student roster once Authenticated accepts schoolCode. The user picks a folder
    ''' and a test date, and every .csv file there is parsed into students records with blank
    ''' results and ages worked out at the test date. The date is saved to testdate.txt in the same
    ''' folder for bnDownload_Click, and all records go to the server in one EasyPFT_MassRegMultiple
    ''' call.
    ''' </summary>
    Private Sub bnUpload_Click(sender As Object, e As EventArgs) Handles bnUpload.Click
        If Authenticated(schoolCode) Then
            Dim ws As New ServiceReference1.Service1Client
            Dim localList As ArrayList = New ArrayList
            Dim students() As ServiceReference1.students
            Dim i As Integer
            Dim testDate As Date
            Dim tmpStr As String
            If fbd.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Dim DirInfo As New DirectoryInfo(fbd.SelectedPath)
                ' The default text dd/MM/yyyy does not parse as a date, so the user must replace
                ' it. Date.TryParse uses the current culture, so whether the prompt's second
                ' example means day 2 of month 4 or day 4 of month 2 depends on the machine's
                ' regional settings.
                Dim InputDate As String = InputBox("Please enter test date" & vbCrLf & "(e.g. 14/03/2016 or 02/04/2016)", "Enter test date", "dd/MM/yyyy")
                If Date.TryParse(InputDate, testDate) = False Then
                    MsgBox("Error in date! Nothing has been exported", MsgBoxStyle.Critical, "ezNAPFA")
                    Exit Sub
                End If

                Me.Cursor = Cursors.WaitCursor
                lblloading.Visible = True
                Dim students2import As Integer = 0
                ' localList is created once for this handler and, unlike in bnGenerate_Click, is
                ' not cleared between files here, so the header search and row parsing below run
                ' over every line kept so far.
                For Each csvFile As FileInfo In DirInfo.GetFiles()
                    If csvFile.Name IsNot Nothing Then
                        If Path.GetExtension(csvFile.Name.ToLower) = ".csv" Then
                            ' Lines that are empty, or 10 characters or shorter, are dropped. The
                            ' Do...Loop While runs once more after the last line: ReadLine then
                            ' returns Nothing, which VB compares as equal to String.Empty, so
                            ' nothing is added.
                            Using sr As New IO.StreamReader(fbd.SelectedPath & "\" & csvFile.Name)
                                Dim line As String
                                Do
                                    line = sr.ReadLine()
                                    If line <> String.Empty Then
                                        If line.Length > 10 Then
                                            localList.Add(line)
                                        End If
                                    End If
                                Loop While line IsNot Nothing
                                sr.Close()
                            End Using

                            For i = 1 To localList.Count
                                ' The header is the first line whose first comma-separated field
                                ' is No, with or without quotes. RemoveRange(0, i) drops that
                                ' header and every line above it; for example, a header on the
                                ' third line (i = 3) removes indexes 0 to 2. If no header is
                                ' found, nothing is removed and every kept line is treated as
                                ' data.
                                If localList(i - 1).Split(",")(0) = """No""" Or localList(i - 1).SPLIT(",")(0) = "No" Then
                                    localList.RemoveRange(0, i)
                                    Exit For
                                End If
                            Next
                            For i = 1 To localList.Count
                                Dim StudentList() As String = localList(i - 1).split(",")
                                ' Rows must have exactly 15 fields, and a name containing commas
                                ' splits into extra fields. Fields 1 and 2 are joined with a comma
                                ' until the count is 15; for example, a quoted "Surname, Given"
                                ' arrives as two fragments and merges back into field 1, and the
                                ' quotes are stripped afterwards.
                                If StudentList.Length > 15 Then
                                    Do Until StudentList.Length = 15
                                        StudentList(1) = StudentList(1) + "," + StudentList(2)
                                        Dim templist As List(Of String) = StudentList.ToList()
                                        ' List.Remove deletes the first element whose value equals
                                        ' the fragment just merged, so the array shrinks by one on
                                        ' each pass.
                                        templist.Remove(StudentList(2))
                                        StudentList = templist.ToArray()

                                    Loop
                                End If
                                ' A row with fewer than 15 fields counts as a corrupt file. After
                                ' the message, End terminates the application, so no partial
                                ' upload is sent.
                                If StudentList.Count = 15 Then
                                    For t = 0 To 14
                                        StudentList(t) = StudentList(t).Replace("""", "")
                                    Next
                                Else
                                    MessageBox.Show(Me, "Error found in CSV file", "Export Failed", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                    End
                                End If
                                Dim student As ServiceReference1.students
                                Dim dob As Date
                                student = New ServiceReference1.students()
                                ' A date of birth that fails to parse leaves dob at Date.MinValue,
                                ' and the age below is then computed from year 1 with no warning.
                                Date.TryParse(StudentList(5), dob)
                                Dim age As Long
                                ' DateDiff by year counts only calendar-year boundaries, so one is
                                ' subtracted when the birthday has not yet come in the test year.
                                ' Example: born in May of year Y and tested in March of Y + 11,
                                ' DateDiff gives 11; May is after March, so the age is 10. With
                                ' the same month and day the birthday counts as reached and the
                                ' age is 11.
                                If DatePart(DateInterval.Month, dob) > DatePart(DateInterval.Month, testDate) Then
                                    age = DateDiff(DateInterval.Year, dob, testDate) - 1
                                ElseIf DatePart(DateInterval.Month, dob) = DatePart(DateInterval.Month, testDate) Then
                                    If DatePart(DateInterval.Day, dob) > DatePart(DateInterval.Day, testDate) Then
                                        age = DateDiff(DateInterval.Year, dob, testDate) - 1
                                    Else
                                        age = DateDiff(DateInterval.Year, dob, testDate)
                                    End If
                                Else
                                    age = DateDiff(DateInterval.Year, dob, testDate)
                                End If
                                Dim gender As String
                                ' Any gender value other than exactly M, including lowercase m or
                                ' a blank, is sent as FEMALE.
                                If StudentList(4) = "M" Then
                                    gender = "MALE"
                                Else
                                    gender = "FEMALE"
                                End If
                                ' Every result and point field is sent as "-", so the server
                                ' starts with no scores recorded for the student.
                                student.ActivationID = activationID
                                Console.WriteLine(StudentList(1))
                                student.StudentName = StudentList(1)
                                ' CLng raises an exception if field 0 is not numeric, and nothing
                                ' in this handler catches it.
                                student.RegNo = CLng(StudentList(0))
                                student.studentcode = StudentList(2)
                                student.Age = age
                                student.ClassName = StudentList(3)
                                student.Gender = gender
                                student.SR_Rep = "-"
                                student.SR_Pt = "-"
                                student.BJ_Rep = "-"
                                student.BJ_Pt = "-"
                                student.SR_Rep = "-"
                                student.SR_Pt = "-"
                                student.PU_Rep = "-"
                                student.PU_Pt = "-"

                                student.ShuR_Rep = "-"
                                student.ShuR_Pt = "-"

                                student.NR_Rep = "-"
                                student.NR_Pt = "-"


                                student.SU_Rep = "-"

                                student.SU_Pt = "-"

                                students2import = students2import + 1
                                ' ReDim Preserve sets the upper bound to the new count, which
                                ' leaves one spare slot for the next student. For example, after
                                ' the third student the bound is 3 (four slots) with indexes 0 to
                                ' 2 filled, and the trim after the file cuts it back to bound 2.
                                ReDim Preserve students(students2import)
                                students(students2import - 1) = student
                            Next
                            ' Trims the spare slot after each file. With no students so far the
                            ' bound becomes -1, a zero-length array, which the check after the
                            ' loop reports as no data.
                            ReDim Preserve students(students2import - 1)
                        End If
                    Else
                        Exit For
                    End If
                Next

                ' saveDate runs before the server call, so testdate.txt is written even if the
                ' upload then fails.
                If students IsNot Nothing AndAlso students.Count > 0 Then
                    saveDate(fbd.SelectedPath, InputDate)
                    tmpStr = ws.EasyPFT_MassRegMultiple(students)
                    ' The service reply string is converted to Boolean by VB's String-to-Boolean
                    ' rules for this test, so it has to be True/False text or a number.
                    If tmpStr Then
                        MessageBox.Show(Me, students.Count.ToString & " student data uploaded", "Upload Completed", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Else
                        MessageBox.Show(Me, "An error occurred during the uploading process, please try again", "Upload Failed", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If
                Else
                    ' The wait cursor and loading label are reset here because Exit Sub skips the
                    ' reset at the end of the handler.
                    MessageBox.Show(Me, "No student data found, please check folder", "Upload Failed", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Me.Cursor = Cursors.Arrow
                    lblloading.Visible = False
                    Exit Sub
                End If

            End If
        Else
            ' On this path the wait cursor and label were never set, so leaving before the reset
            ' at the end changes nothing on screen.
            MessageBox.Show(Me, "Invalid School Code", "Upload Failed", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Me.Cursor = Cursors.Arrow
        lblloading.Visible = False
    End Sub
    ''' <summary>
    ''' Writes the raw text the user typed, not the parsed Date, to testdate.txt in the CSV folder,
    ''' replacing any earlier file; readTestDate parses it again later. A failure is reported but
    ''' does not stop the upload.
    ''' </summary>
    Private Sub saveDate(ByVal dirStr As String, ByVal dateStr As String)
        Try
            Dim filePath As String = dirStr & "\testdate.txt"
            Dim sw As StreamWriter = File.CreateText(filePath)
            sw.WriteLine(dateStr)
            sw.Flush()
            sw.Close()
        Catch ex As Exception
            MessageBox.Show(Me, "The application failed to save the test date", "Save Failed", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Asks for confirmation with Cancel as the default button, then sends an encrypted delete
    ''' command carrying fmLoad.ID to the server through EasyPFT_mjleague, using Encrypt with the
    ''' fixed settings below.
    ''' </summary>
    Private Sub bnDelete_Click(sender As Object, e As EventArgs) Handles bnDelete.Click
        lblloading.Visible = True
        If MessageBox.Show("Deleting the records on the server is irrecoverable." & System.Environment.NewLine & "Are you sure you want to delete?", "Alert!", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2) = DialogResult.OK Then
            Dim Passphrase As String = "PASSPHRASE_PLACEHOLDER"
            Dim SaltValue As String = "SALT_PLACEHOLDER"
            Dim HashAlgo As String = "SHA1"
            Dim PasswordIterations As Integer = 2
            Dim InitVector As String = "IV_PLACEHOLDER16"
            Dim KeySize As Integer = 256
            Dim ws As New ServiceReference1.Service1Client
            ' The plain command is pipe-delimited between avaBegin and avaEnd markers, for example
            ' avaBegin|delete|<ID>|avaEnd, and only its encrypted Base64 form is sent.
            Dim deleteRequest As String = Encrypt("avaBegin|delete|" + fmLoad.ID + "|avaEnd", Passphrase, SaltValue, HashAlgo, PasswordIterations, InitVector, KeySize)
            ' A True reply is reported as success, and anything else is shown as a failed
            ' deletion.
            If ws.EasyPFT_mjleague(deleteRequest) = True Then
                MessageBox.Show(Me, "Data deleted", "Server:", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show(Me, "An error has occurred during the deletion, please try again", "Delete Failed", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End If
        ' The loading label is shown before the dialog and hidden here whether the user confirmed
        ' or cancelled.
        lblloading.Visible = False
    End Sub

    ''' <summary>
    ''' Returns the test date that saveDate stored for a folder, normalised by parsing it and
    ''' converting it back with CStr. It returns String.Empty when the file is missing, empty or
    ''' unparseable, and bnDownload_Click treats String.Empty as no test date.
    ''' </summary>
    Private Function readTestDate(ByVal pathStr As String) As String
        If IO.File.Exists(pathStr & "\testdate.txt") Then
            Dim strDate As String
            Using sr As StreamReader = New StreamReader(pathStr & "\testdate.txt")
                strDate = sr.ReadLine()
                sr.Close()
            End Using
            Dim tmpDate As Date
            If Date.TryParse(strDate, tmpDate) Then
                ' CStr formats the Date in the current culture's short form, so the date written
                ' into exported CSV rows follows the machine's regional settings rather than the
                ' text the user typed.
                Return CStr(tmpDate)
            Else
                Return String.Empty
            End If
        Else
            Return String.Empty
        End If
    End Function
    ''' <summary>
    ''' Downloads results for fmLoad.ID and writes a copy of each .csv file in the chosen folder
    ''' into a new timestamped subfolder. A student row is marked P with the server's results when
    ''' the server has a matching record, or A with empty result fields when it has none. The folder
    ''' must hold the testdate.txt written during the upload.
    ''' </summary>
    Private Sub bnDownload_Click(sender As Object, e As EventArgs) Handles bnDownload.Click
        Dim ws As New ServiceReference1.Service1Client
        Dim students() As ServiceReference1.students = ws.EasyPFT_GrabIt("ava|" & fmLoad.ID)
        ' The 14-digit yyyyMMddHHmmss stamp names the output folder, so downloads made in
        ' different seconds land in separate folders.
        Dim today As String = Date.Now().ToString("yyyyMMddHHmmss")
        ' The count message is only informational: the handler goes on to the folder dialog even
        ' when nothing was downloaded, and every student is then written as A.
        If students.Count = 0 Then
            MessageBox.Show(Me, "There is no data available for download", "Download Failed", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Else
            MsgBox("Downloaded " & students.Count & " students", MsgBoxStyle.Information, "Downloaded")
        End If
        If fbd.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim DirInfo As New DirectoryInfo(fbd.SelectedPath)
            Dim folder As String = String.Format("{0}\{1}\", fbd.SelectedPath, today)
            ' The output folder is created before the test date is checked, so a missing
            ' testdate.txt leaves an empty timestamped folder behind.
            If Not System.IO.Directory.Exists(fbd.SelectedPath & "\" & today) Then
                System.IO.Directory.CreateDirectory(folder)
            End If
            Dim testDate As String = readTestDate(fbd.SelectedPath)
            If testDate = String.Empty Then
                MessageBox.Show(Me, "Test date not found in this folder", "Download Failed", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            Dim dtDate As Date
            ' testDate came from readTestDate, which already parsed it in the same culture, so
            ' this parse is expected to succeed; dtDate is then used for the ages.
            Date.TryParse(testDate, dtDate)
            For Each csvFile As FileInfo In DirInfo.GetFiles()
                ' localList, birthDates and countStu start afresh for each file, and their entries
                ' are paired by index when the output rows are written.
                Dim localList As ArrayList = New ArrayList
                Dim birthDates As ArrayList = New ArrayList
                Dim line As String
                Dim i As Integer
                Dim headerIdx As Integer
                Dim fileStudents() As ServiceReference1.students
                Dim countStu As Integer = 0
                If Path.GetExtension(csvFile.Name.ToLower) = ".csv" Then
                    Using sr As New IO.StreamReader(fbd.SelectedPath & "\" & csvFile.Name)
                        Do
                            line = sr.ReadLine()
                            If line <> String.Empty Then
                                If line.Length > 10 Then
                                    localList.Add(line)
                                End If
                            End If
                        Loop While line IsNot Nothing
                        sr.Close()
                    End Using

                    For i = 1 To localList.Count
                        ' Unlike the upload handler, this one keeps the header: headerIdx records
                        ' its index so the header and any lines above it can be copied to the
                        ' output unchanged apart from removed quotes.
                        If localList(i - 1).Split(",")(0) = """No""" Or localList(i - 1).split(",")(0) = "No" Then
                            headerIdx = i - 1
                            Exit For
                        End If
                    Next
                    ' i is 1-based, so starting at headerIdx + 2 reads list index headerIdx + 1,
                    ' the first line after the header.
                    For i = headerIdx + 2 To localList.Count
                        Dim StudentList() As String = localList(i - 1).split(",")
                        If StudentList.Length > 15 Then
                            Do Until StudentList.Length = 15
                                StudentList(1) = StudentList(1) + "," + StudentList(2)
                                Dim templist As List(Of String) = StudentList.ToList()
                                templist.Remove(StudentList(2))
                                StudentList = templist.ToArray()

                            Loop
                        End If
                        If StudentList.Count = 15 Then
                            For t = 0 To 14
                                StudentList(t) = StudentList(t).Replace("""", "")
                            Next
                        Else
                            MessageBox.Show(Me, "Error found in CSV file", "Export Failed", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            End
                        End If
                        Dim student As ServiceReference1.students
                        Dim dob As Date
                        student = New ServiceReference1.students()
                        Date.TryParse(StudentList(5), dob)
                        Dim age As Long
                        If DatePart(DateInterval.Month, dob) > DatePart(DateInterval.Month, dtDate) Then
                            age = DateDiff(DateInterval.Year, dob, dtDate) - 1
                        ElseIf DatePart(DateInterval.Month, dob) = DatePart(DateInterval.Month, dtDate) Then
                            If DatePart(DateInterval.Day, dob) > DatePart(DateInterval.Day, dtDate) Then
                                age = DateDiff(DateInterval.Year, dob, dtDate) - 1
                            Else
                                age = DateDiff(DateInterval.Year, dob, dtDate)
                            End If
                        Else
                            age = DateDiff(DateInterval.Year, dob, dtDate)
                        End If
                        ' birthDates keeps the date of birth as it appeared in the CSV (quotes
                        ' removed), so the output row repeats it instead of a reformatted Date;
                        ' its index matches fileStudents.
                        birthDates.Add(StudentList(5))
                        student.ActivationID = activationID
                        student.StudentName = StudentList(1)
                        student.RegNo = CLng(StudentList(0))
                        student.studentcode = StudentList(2)
                        student.Age = age
                        student.ClassName = StudentList(3)
                        ' Gender is kept as read (for example M) rather than turned into
                        ' MALE/FEMALE as in the upload, because here it is only written back to
                        ' the CSV.
                        student.Gender = StudentList(4)
                        countStu = countStu + 1
                        ReDim Preserve fileStudents(countStu)
                        fileStudents(countStu - 1) = student
                    Next
                    ' Same trim as in the upload: it removes the one spare slot left by ReDim
                    ' Preserve, leaving countStu entries.
                    ReDim Preserve fileStudents(countStu - 1)

                    'Export results - start
                    Try

                        Dim outputPath As String = folder & csvFile.Name
                        Using sw As StreamWriter = File.CreateText(outputPath)
                            For uu = 0 To headerIdx 'write header to csv file
                                sw.WriteLine(localList(uu).replace("""", ""))
                            Next

                            'This for loop will write the results out to the csv file
                            For k = 0 To countStu - 1
                                Dim studentfound As Boolean = False
                                Dim kindex As Integer
                                ' Searches the downloaded array by studentcode for each file row;
                                ' the first match wins, so duplicate codes from the server resolve
                                ' to the earliest entry.
                                For r = 0 To (students.Count - 1)
                                    If fileStudents(k).studentcode = students(r).studentcode Then
                                        studentfound = True
                                        kindex = r
                                        Exit For
                                    End If
                                Next
                                If studentfound = True Then
                                    'write out to exportfile
                                    Dim runTime As String
                                    runTime = ""
                                    ' A run value of 0 is blanked so no run time is written. The
                                    ' dashes that mark unrecorded results are removed, leaving
                                    ' empty fields, and the colon is taken out of the run time.
                                    ' These edits change the downloaded records themselves, and
                                    ' repeating them for the same student matched from another
                                    ' file gives the same values.
                                    If students(kindex).NR_Rep = "0" Then
                                        students(kindex).NR_Rep = ""
                                    End If
                                    students(kindex).NR_Rep = students(kindex).NR_Rep.Replace("-", "")
                                    students(kindex).NR_Rep = students(kindex).NR_Rep.Replace(":", "")
                                    students(kindex).SU_Rep = students(kindex).SU_Rep.Replace("-", "")
                                    students(kindex).BJ_Rep = students(kindex).BJ_Rep.Replace("-", "")
                                    students(kindex).SR_Rep = students(kindex).SR_Rep.Replace("-", "")
                                    students(kindex).PU_Rep = students(kindex).PU_Rep.Replace("-", "")
                                    students(kindex).ShuR_Rep = students(kindex).ShuR_Rep.Replace("-", "")
                                    If students(kindex).NR_Rep.Length > 0 Then
                                        ' The first four characters are the minutes and seconds
                                        ' with no separator. For example, a server value of
                                        ' 12:34.00 becomes 1234.00 and then 1234, the same
                                        ' four-digit form that bnRFID_Click turns back into
                                        ' mm:ss.00.
                                        runTime = students(kindex).NR_Rep.Substring(0, 4)
                                    End If
                                    ' Names containing a comma are wrapped in quotes again, so the
                                    ' comma-rejoining logic in the other handlers can rebuild 15
                                    ' fields when the file is read back.
                                    If fileStudents(k).StudentName.Contains(",") Then
                                        ' Field order matches what the other handlers read: RegNo,
                                        ' name, code, class, gender, DOB, status P, SU, BJ, SR,
                                        ' PU, ShuR, run time, test date and *END*, which is 15
                                        ' fields.
                                        sw.WriteLine(fileStudents(k).RegNo & ",""" & fileStudents(k).StudentName & """," & fileStudents(k).studentcode & "," & fileStudents(k).ClassName & "," & fileStudents(k).Gender & "," & birthDates(k) & ",P," & students(kindex).SU_Rep & "," & students(kindex).BJ_Rep & "," & students(kindex).SR_Rep & "," & students(kindex).PU_Rep & "," & students(kindex).ShuR_Rep & "," & runTime & "," & testDate & ",*END*")
                                    Else
                                        sw.WriteLine(fileStudents(k).RegNo & "," & fileStudents(k).StudentName & "," & fileStudents(k).studentcode & "," & fileStudents(k).ClassName & "," & fileStudents(k).Gender & "," & birthDates(k) & ",P," & students(kindex).SU_Rep & "," & students(kindex).BJ_Rep & "," & students(kindex).SR_Rep & "," & students(kindex).PU_Rep & "," & students(kindex).ShuR_Rep & "," & runTime & "," & testDate & ",*END*")
                                    End If
                                Else
                                    ' With no server match the student is marked A, and the seven
                                    ' result and date fields are left empty (eight commas before
                                    ' *END*), so the row still has 15 fields.
                                    If fileStudents(k).StudentName.Contains(",") Then
                                        sw.WriteLine(fileStudents(k).RegNo & ",""" & fileStudents(k).StudentName & """," & fileStudents(k).studentcode & "," & fileStudents(k).ClassName & "," & fileStudents(k).Gender & "," & birthDates(k) & ",A,,,,,,,,*END*")
                                    Else
                                        sw.WriteLine(fileStudents(k).RegNo & "," & fileStudents(k).StudentName & "," & fileStudents(k).studentcode & "," & fileStudents(k).ClassName & "," & fileStudents(k).Gender & "," & birthDates(k) & ",A,,,,,,,,*END*")
                                    End If
                                End If
                            Next
                            sw.Flush()
                            sw.Close()
                        End Using

                    Catch ex As Exception
                        ' Any exception while writing this file is reported, and the loop moves on
                        ' to the next file.
                        MessageBox.Show(Me, "The application failed to save the test date", "Save Failed", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End Try
                End If
            Next
            ' This message is shown after all files, however many were actually written.
            MessageBox.Show(Me, "Folder " & today & " created", "Import Completed", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    ''' <summary>
    ''' Builds a report workbook on the Desktop. Every .csv file in the chosen folder is parsed into
    ''' student records with their results, and Template\Template.xlsm beside the executable is
    ''' copied to a timestamped .xlsm. Excel is then driven through late-bound COM to fill the Data
    ''' sheet with values and with formulas that call functions by name.
    ''' </summary>
    Private Sub bnGenerate_Click(sender As Object, e As EventArgs) Handles bnGenerate.Click
        '***************** LOAD FROM CSV SECTION *****************
        If fbd.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim students As ServiceReference1.students()
            Dim localList As ArrayList = New ArrayList
            Dim line As String
            Dim i As Integer
            Dim DirInfo As New DirectoryInfo(fbd.SelectedPath)
            Dim excelApp As Object
            Dim index As Integer
            Dim count As Integer = 0
            Me.Cursor = Cursors.WaitCursor
            lblloading.Visible = True
            ' Unlike the other handlers, localList is cleared after each file, while count grows
            ' across files, so students holds rows from all files in folder order.
            For Each csvFile As FileInfo In DirInfo.GetFiles()
                If csvFile.Name IsNot Nothing Then
                    If Path.GetExtension(csvFile.Name.ToLower) = ".csv" Then
                        Using sr As New IO.StreamReader(fbd.SelectedPath & "\" & csvFile.Name)
                            Do
                                line = sr.ReadLine()
                                If line <> String.Empty Then
                                    If line.Length > 10 Then
                                        localList.Add(line)
                                    End If
                                End If
                            Loop While line IsNot Nothing
                            sr.Close()
                        End Using

                    End If

                    ' These loops also run after a non-CSV file; localList is empty then, so they
                    ' do nothing.
                    For i = 1 To localList.Count
                        If localList(i - 1).Split(",")(0) = """No""" Or localList(i - 1).Split(",")(0) = "No" Then
                            localList.RemoveRange(0, i)
                            Exit For
                        End If
                    Next
                    For i = 1 To localList.Count
                        Dim StudentList() As String = localList(i - 1).split(",")
                        If StudentList.Length > 15 Then
                            Do Until StudentList.Length = 15
                                StudentList(1) = StudentList(1) + "," + StudentList(2)
                                Dim templist As List(Of String) = StudentList.ToList()
                                templist.Remove(StudentList(2))
                                StudentList = templist.ToArray()

                            Loop
                        End If
                        If StudentList.Count = 15 Then
                            For t = 0 To 14
                                StudentList(t) = StudentList(t).Replace("""", "")
                            Next
                        Else
                            MessageBox.Show(Me, "Error found in CSV file", "Export Failed", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Me.Cursor = Cursors.Arrow
                            End
                        End If
                        Dim student As ServiceReference1.students
                        Dim dob As Date
                        Dim testDate As Date
                        student = New ServiceReference1.students()
                        Date.TryParse(StudentList(5), dob)
                        ' Each row's age uses its own test date from field 13 rather than a
                        ' prompted date. A blank or unparseable field leaves testDate at
                        ' Date.MinValue.
                        Date.TryParse(StudentList(13), testDate)
                        Dim age As Long
                        If DatePart(DateInterval.Month, dob) > DatePart(DateInterval.Month, testDate) Then
                            age = DateDiff(DateInterval.Year, dob, testDate) - 1
                        ElseIf DatePart(DateInterval.Month, dob) = DatePart(DateInterval.Month, testDate) Then
                            If DatePart(DateInterval.Day, dob) > DatePart(DateInterval.Day, testDate) Then
                                age = DateDiff(DateInterval.Year, dob, testDate) - 1
                            Else
                                age = DateDiff(DateInterval.Year, dob, testDate)
                            End If
                        Else
                            age = DateDiff(DateInterval.Year, dob, testDate)
                        End If

                        student.ActivationID = activationID
                        student.StudentName = StudentList(1)
                        student.RegNo = CLng(StudentList(0))
                        student.studentcode = StudentList(2)
                        student.Age = age
                        student.ClassName = StudentList(3)
                        student.Gender = StudentList(4)

                        ' Results come from fixed CSV columns: 7 SU, 8 BJ, 9 SR, 10 PU, 11 ShuR
                        ' and 12 run time.
                        student.SR_Rep = StudentList(9)
                        student.SR_Pt = "-"

                        student.BJ_Rep = StudentList(8)
                        student.BJ_Pt = "-"

                        student.PU_Rep = StudentList(10)
                        student.PU_Pt = "-"

                        student.ShuR_Rep = StudentList(11)
                        ' A non-empty ShuR value is multiplied by 10 through implicit
                        ' String-to-number conversion, so 10.5 becomes 105, and the cell format
                        ' #0\.0 later shows it as 10.5 again. A non-numeric value throws here.
                        If StudentList(11).Length > 0 Then
                            student.ShuR_Rep = student.ShuR_Rep * 10
                        End If
                        student.ShuR_Pt = "-"

                        student.NR_Rep = StudentList(12)
                        student.NR_Pt = "-"

                        student.SU_Rep = StudentList(7)
                        student.SU_Pt = "-"
                        count = count + 1
                        ReDim Preserve students(count)
                        students(count - 1) = student
                    Next
                    ReDim Preserve students(count - 1)
                    localList.Clear()
                Else
                    Exit For
                End If
            Next

            '***************** OPEN TEMPLATE AND SAVE SECTION *****************
            Dim ReportName As String = String.Format("Report - {0:ddMMyyyy HHmm}.xlsm", Now)
            Dim TemplatePath As String = Windows.Forms.Application.StartupPath & "\Template\Template.xlsm"
            ' The report name carries day, month, year, hour and minute, and File.Copy is called
            ' with overwrite True, so two reports made in the same minute share one file.
            Dim SavedPath As String = My.Computer.FileSystem.SpecialDirectories.Desktop & "\" + ReportName
            ' CheckForIllegalCrossThreadCalls is a shared setting, so turning it off affects every
            ' control in the process, not only this form.
            Control.CheckForIllegalCrossThreadCalls = False
            Me.Cursor = Cursors.WaitCursor
            ' Without the template the form is closed, and FormClosed then ends the application.
            If Not File.Exists(TemplatePath) Then
                MessageBox.Show("System cannot find the Template folder.", "Report Generating", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Me.Cursor = Cursors.Arrow
                Me.Close()
            Else
                File.Copy(TemplatePath, SavedPath, True)
                Try
                    Dim manualIndex As Integer = 0
                    Dim modelTemp As String
                    ' Only the first student's class decides whether TRUE or FALSE is passed to
                    ' the sheet formulas for every row. If students holds no rows, students(0)
                    ' throws and the Catch reports an error.
                    If students(0).ClassName.Contains("P4") Or students(0).ClassName.Contains("P6") Then
                        modelTemp = "TRUE"
                    Else
                        modelTemp = "FALSE"
                    End If
                    '***************** EDIT THE TEMPLATE *****************

                    excelApp = CreateObject("Excel.Application")
                    ' excelApp comes from late-bound CreateObject, so Excel must be installed and
                    ' every member call on it is resolved at run time.
                    excelApp.Workbooks.Open(SavedPath)
                    excelApp.Visible = False
                    ' Data rows start at sheet row 5 (index 1 goes to row 5), so rows 1 to 4 of
                    ' the Data sheet are not written.
                    For index = 1 To count
                        Dim ind As Integer = index + 4
                        Dim excelIndex As String = ind.ToString
                        manualIndex = index - 1
                        excelApp.worksheets("Data").Cells(ind, 1).value = students(manualIndex).RegNo
                        excelApp.worksheets("Data").Cells(ind, 2).value = students(manualIndex).StudentName
                        excelApp.worksheets("Data").Cells(ind, 3).value = students(manualIndex).ClassName
                        excelApp.worksheets("Data").Cells(ind, 4).value = students(manualIndex).Gender
                        ' Column 5 gets the literal text DOB rather than a date of birth, and
                        ' column 7 is always P.
                        excelApp.worksheets("Data").Cells(ind, 5).value = "DOB"
                        excelApp.worksheets("Data").Cells(ind, 6).value = students(manualIndex).Age
                        excelApp.worksheets("Data").Cells(ind, 7).value = "P"
                        excelApp.worksheets("Data").Cells(ind, 8).value = students(manualIndex).SU_Rep
                        ' Each score cell is followed by a formula that passes age (F), gender
                        ' (D), status (G), the raw score cell, the TRUE/FALSE flag and a column
                        ' number to CalculateNAPFAPoint; for example, row 5 gets
                        ' =CalculateNAPFAPoint(F5,D5,G5,H5,FALSE,9).
                        excelApp.worksheets("Data").Cells(ind, 9).formula = String.Format("=CalculateNAPFAPoint(F{0},D{0},G{0},H{0},{1},9)", excelIndex, modelTemp)
                        excelApp.worksheets("Data").Cells(ind, 10).value = students(manualIndex).BJ_Rep
                        excelApp.worksheets("Data").Cells(ind, 11).formula = String.Format("=CalculateNAPFAPoint(F{0},D{0},G{0},J{0},{1},11)", excelIndex, modelTemp)
                        excelApp.worksheets("Data").Cells(ind, 12).value = students(manualIndex).SR_Rep
                        excelApp.worksheets("Data").Cells(ind, 13).formula = String.Format("=CalculateNAPFAPoint(F{0},D{0},G{0},L{0},{1},13)", excelIndex, modelTemp)
                        excelApp.worksheets("Data").Cells(ind, 14).value = students(manualIndex).PU_Rep
                        excelApp.worksheets("Data").Cells(ind, 15).formula = String.Format("=GetPullUpType(D{0},F{0})", excelIndex)
                        excelApp.worksheets("Data").Cells(ind, 16).formula = String.Format("=CalculateNAPFAPoint(F{0},D{0},G{0},N{0},{1},15)", excelIndex, modelTemp)
                        excelApp.worksheets("Data").Cells(ind, 17).value = students(manualIndex).ShuR_Rep
                        ' ShuR values were scaled by 10 earlier, and #0\.0 puts a literal point
                        ' before the last digit, so 105 shows as 10.5 while the stored number
                        ' stays 105.
                        excelApp.worksheets("Data").Cells(ind, 17).NumberFormat = "#0\.0"
                        excelApp.worksheets("Data").Cells(ind, 18).formula = String.Format("=CalculateNAPFAPoint(F{0},D{0},G{0},Q{0},{1},18)", excelIndex, modelTemp)
                        excelApp.worksheets("Data").Cells(ind, 19).value = students(manualIndex).NR_Rep
                        ' #0\:00 shows the four-digit run value with a literal colon, so 1234
                        ' appears as 12:34.
                        excelApp.worksheets("Data").Cells(ind, 19).NumberFormat = "#0\:00"
                        excelApp.worksheets("Data").Cells(ind, 20).formula = String.Format("=getRunType( {0}, F{1})", modelTemp, excelIndex)
                        excelApp.worksheets("Data").Cells(ind, 21).formula = String.Format("=CalculateNAPFAPoint(F{0},D{0},G{0},S{0},{1},20)", excelIndex, modelTemp)
                        ' Totals and awards are left to sheet formulas: the total receives the six
                        ' point cells I, K, M, P, R and U, and the award formula also gets age and
                        ' status.
                        excelApp.worksheets("Data").Cells(ind, 22).formula = String.Format("=CalculateNAPFA_TotalPoints(I{0},K{0},M{0},P{0},R{0},U{0})", excelIndex)
                        excelApp.worksheets("Data").Cells(ind, 23).formula = String.Format("=CalculateNAPFA_Award(F{0},G{0},I{0},K{0},M{0},P{0},R{0},U{0})", excelIndex)
                    Next
                    ' Alerts are turned off so Save and Close do not stop on Excel prompts, and
                    ' they are turned back on before quitting.
                    excelApp.DisplayAlerts = False

                    ' Saves every workbook open in this Excel instance, which here holds only the
                    ' copied report.
                    For Each wb In excelApp.Workbooks
                        wb.Save
                    Next
                    excelApp.Workbooks.Close
                    excelApp.DisplayAlerts = True
                    excelApp.Quit
                    releaseObject(excelApp)
                    MessageBox.Show(Me, "Report generated and saved at desktop as " & ReportName, "Generate Report", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Catch ex As Exception
                    ' On failure, Excel is shut down without prompts and released so no hidden
                    ' process is left; the form then closes, which ends the application.
                    If excelApp IsNot Nothing Then
                        excelApp.DisplayAlerts = False
                        excelApp.Quit
                        releaseObject(excelApp)
                    End If
                    MessageBox.Show(Me, "Problem generating report file", "System Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    lblloading.Visible = False
                    Me.Cursor = Cursors.Arrow
                    Me.Close()
                End Try
            End If
            Me.Cursor = Cursors.Arrow
            lblloading.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Ending here stops the whole process, including any other open forms, whenever this form
    ''' closes, including through the Me.Close calls in bnGenerate_Click.
    ''' </summary>
    Private Sub fmezNAPFA_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        End
    End Sub

    ''' <summary>
    ''' Uploads run times. Every .csv row in the chosen folder becomes an rfid_carriers record
    ''' holding only the student code and a formatted run time, and the whole array is sent in one
    ''' RFID_MassReg call.
    ''' </summary>
    Private Sub bnRFID_Click(sender As Object, e As EventArgs) Handles bnRFID.Click
        Dim ws As New ServiceReference1.Service1Client
        Dim rfid_carriers() As ServiceReference1.rfid_carriers
        Dim localList As ArrayList = New ArrayList
        Dim count As Integer = 0
        If fbd.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim DirInfo As New DirectoryInfo(fbd.SelectedPath)
            Me.Cursor = Cursors.WaitCursor
            lblloading.Visible = True
            For Each csvFile As FileInfo In DirInfo.GetFiles()
                If csvFile.Name IsNot Nothing Then
                    If Path.GetExtension(csvFile.Name.ToLower) = ".csv" Then
                        Using sr As New IO.StreamReader(fbd.SelectedPath & "\" & csvFile.Name)
                            Dim line As String
                            Do
                                line = sr.ReadLine()
                                If line <> String.Empty Then
                                    If line.Length > 10 Then
                                        localList.Add(line)
                                    End If
                                End If
                            Loop While line IsNot Nothing
                            sr.Close()
                        End Using
                        Dim i As Integer
                        For i = 1 To localList.Count
                            If localList(i - 1).Split(",")(0) = """No""" Or localList(i - 1).Split(",")(0) = "No" Then
                                localList.RemoveRange(0, i)
                                Exit For
                            End If
                        Next
                        For i = 1 To localList.Count
                            Dim StudentList() As String = localList(i - 1).split(",")
                            If StudentList.Length > 15 Then
                                Do Until StudentList.Length = 15
                                    StudentList(1) = StudentList(1) + "," + StudentList(2)
                                    Dim templist As List(Of String) = StudentList.ToList()
                                    templist.Remove(StudentList(2))
                                    StudentList = templist.ToArray()

                                Loop
                            End If
                            If StudentList.Count = 15 Then
                                For t = 0 To 14
                                    StudentList(t) = StudentList(t).Replace("""", "")
                                Next
                            Else
                                MessageBox.Show(Me, "Error found in CSV file", "Export Failed", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                End
                            End If
                            Dim rfid_carrier As ServiceReference1.rfid_carriers
                            rfid_carrier = New ServiceReference1.rfid_carriers
                            rfid_carrier.ActivationID = activationID
                            rfid_carrier.studentcode = StudentList(2)
                            ' Field 12 holds the run time as digits without a colon and is
                            ' reformatted as mm:ss.00 for the server. Examples: 0 stays 0, 845
                            ' becomes 08:45.00 and 1230 becomes 12:30.00, while a blank field
                            ' becomes "-".
                            If StudentList(12) <> "" Then
                                If StudentList(12) = "0" Then
                                    rfid_carrier.NR_Rep = "0"
                                    rfid_carrier.NR_Pt = "-"
                                ElseIf StudentList(12).Length = 3 Then
                                    rfid_carrier.NR_Rep = "0" + StudentList(12).Substring(0, 1) + ":" + StudentList(12).Substring(1, 2) + ".00"
                                    rfid_carrier.NR_Pt = "-"
                                Else

                                    ' Any length other than 3 takes the first four characters as
                                    ' minutes and seconds, so a longer value keeps only its first
                                    ' four digits.
                                    rfid_carrier.NR_Rep = StudentList(12).Substring(0, 2) + ":" + StudentList(12).Substring(2, 2) + ".00"
                                    rfid_carrier.NR_Pt = "-"
                                End If
                            Else
                                rfid_carrier.NR_Rep = "-"
                                rfid_carrier.NR_Pt = "-"
                            End If
                            count = count + 1
                            ReDim Preserve rfid_carriers(count)
                            rfid_carriers(count - 1) = rfid_carrier
                        Next
                        ReDim Preserve rfid_carriers(count - 1)
                    End If
                Else
                    Exit For
                End If
            Next
            If rfid_carriers IsNot Nothing AndAlso rfid_carriers.Count > 0 Then
                Dim result As String = ws.RFID_MassReg(rfid_carriers)
                ' As with the student upload, the reply string is converted to Boolean for this
                ' test.
                If result Then
                    ' count is the number of records built across all files, which equals the
                    ' length of the array sent.
                    MessageBox.Show(Me, count & " records uploaded", "Upload Completed", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Else
                    MessageBox.Show(Me, "An error occurred during the uploading process, please try again", "Upload Failed", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            Else
                MessageBox.Show(Me, "No student data found, please check folder", "Upload Failed", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.Cursor = Cursors.Arrow
                lblloading.Visible = False
                Exit Sub
            End If
        Else
            ' Unlike the other handlers, this one shows a message when the folder dialog is
            ' cancelled.
            MsgBox("You need to select a folder to proceed", MsgBoxStyle.Critical, "ezNAPFA")
        End If
        Me.Cursor = Cursors.Arrow
        lblloading.Visible = False
    End Sub

    ''' <summary>
    ''' One handler serves all five buttons and picks the help text by each button's caption. If a
    ''' button's Text changes without the Case labels being updated, only the caption is shown, on
    ''' the previous background colour.
    ''' </summary>
    Private Sub bn_MouseEnter(sender As Object, e As EventArgs) Handles bnDelete.MouseEnter, bnDownload.MouseEnter, bnRFID.MouseEnter, bnUpload.MouseEnter, bnGenerate.MouseEnter
        Dim sb As System.Text.StringBuilder = New System.Text.StringBuilder()
        RTBInstruction.ForeColor = Color.White
        ' The caption followed by a blank line heads the help text.
        sb.Append(CType(sender, Button).Text)
        sb.AppendLine()
        sb.AppendLine()
        Select Case CType(sender, Button).Text
            Case "Upload Student Data"
                RTBInstruction.BackColor = Color.DarkRed
                sb.Append("Upload student data from CSV files to ezNAPFA server so that IPads can download the students' information.")
                sb.AppendLine()
                sb.Append("You will select a folder with all the CSV files and then you will be prompted to key in the test date.")
            Case "Download Test Results"
                RTBInstruction.BackColor = Color.DarkOliveGreen
                sb.Append("Download NAPFA test results into CSV files.")
                sb.AppendLine()
                sb.Append("Select the folder with the CSV files you previously used to upload the students' data.")
                sb.Append("A folder will be created in this folder with all the test results downloaded.")
            Case "Upload RFID Run Info"
                RTBInstruction.BackColor = Color.LightSlateGray
                sb.Append("Upload running results to ezNAPFA server.")
                sb.AppendLine()
                sb.Append("For more information about RFID system, please kindly send email to sales@vendor.example")
            Case "Generate Report"
                RTBInstruction.BackColor = Color.MidnightBlue
                sb.Append("Select the folder that consists of all the CSV files with the NAPFA results")
                sb.AppendLine()
                sb.Append("You may need to ""Download Test Results"" before you generate report")
            Case "Delete Data In Server"
                RTBInstruction.BackColor = Color.DarkGoldenrod
                sb.Append("Clicking this button will wipe out all the data in the server. It should be done in the beginning of the year or new NAPFA test to be conduct.")
                sb.AppendLine()
                sb.Append("This action is irrecoverable.")
        End Select
        RTBInstruction.Text = sb.ToString()
    End Sub

    ''' <summary>
    ''' Reads the school code from the first line of SchoolCode.txt beside the executable into
    ''' schoolCode, which bnUpload_Click later authenticates, and appends the assembly version and
    ''' the code to lbBuild's text. Without the file the application ends at once.
    ''' </summary>
    Private Sub fmezNAPFA_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Brings the loading label above the other controls so it shows over them when the
        ' handlers make it visible.
        lblloading.BringToFront()
        If IO.File.Exists(My.Application.Info.DirectoryPath & "\SchoolCode.txt") Then
            Using srReader As StreamReader = New StreamReader(My.Application.Info.DirectoryPath & "\SchoolCode.txt")
                schoolCode = srReader.ReadLine()
                srReader.Close()
                lbBuild.Text = lbBuild.Text & " " & My.Application.Info.Version.ToString & "." & schoolCode
            End Using
        Else
            End
        End If
    End Sub
End Class
