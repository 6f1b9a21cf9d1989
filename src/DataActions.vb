Imports System.IO
Imports System.Security.Cryptography
Imports System.Text
Imports Microsoft.Win32

''' <summary>
''' Keeps the trial and registration state in a TripleDES-encrypted marker file under the local
''' application data folder, and checks product keys. CheckCopy is the entry point: CheckDataSources
''' reads the marker into __FinalData, seeding it and the processor files from Support_Files when
''' absent. The eight-character prefix of that text then picks a branch that sets the shared __DL
''' days-left count and the __IsTrial flag, and may rewrite the file through EnterTrial or EndTrial.
''' RegTrial stores a registered user, and ValidateKey rebuilds a 25-character key from its first
''' nine characters using an MD5 hash. All marker file access goes through WriteMyFile and
''' ReadMyFile, which share one key and IV.
''' </summary>
Class DataActions
    ''' <summary>
    ''' Decrypted marker text, set only by CheckDataSources and read by CheckCopy; it holds whatever
    ''' the last successful read returned.
    ''' </summary>
    Private Shared __FinalData As String


    ''' <summary>
    ''' Thirty-two characters, so an index of 0 to 31 from a value Mod 32 always lands on one
    ''' character.
    ''' </summary>
    Private Const VALID_CHARS = "0123456789ABCDEFGHJKLMNPQRTUVWXY"
    ''' <summary>
    ''' The bounds 0 and 31 match the first and last index of VALID_CHARS.
    ''' </summary>
    Private Const RANDOM_LOWER As Long = 0
    Private Const RANDOM_UPPER As Long = 31
    ''' <summary>
    ''' Key bytes passed to every TripleDES encryptor and decryptor in this class, so files written
    ''' here can be read only with the same bytes.
    ''' </summary>
    Private Shared __LetMeIn() As Byte = {1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11, 12, 13, 14, 15, 16, 17, 18, 19, 20, 21, 22, 23, 24}
    Private Shared __LetMeInString As String = "LICENSE_SALT_PLACEHOLDER"
    ''' <summary>
    ''' Name of the marker file, used both in the per-user data folder and as the seed file in
    ''' Support_Files.
    ''' </summary>
    Private Shared __SubFile As String = "sys15.dll.fwt"

    ''' <summary>
    ''' Five characters long, so a separator plus a three-letter marker fills exactly the eight
    ''' characters CheckCopy compares.
    ''' </summary>
    Private Shared __SplitKey As String = "*(%$!"

    Public Shared __Version As String = "1.5"
    ''' <summary>
    ''' Trial length in days; CalculateTrial subtracts elapsed days from it.
    ''' </summary>
    Private Shared __TD As Integer = 15

    ''' <summary>
    ''' Eight bytes, matching the TripleDES block size, used with the key by all four cipher
    ''' routines.
    ''' </summary>
    Private Shared __iv(0 To 7) As Byte

    Public Shared __ProductName As String = "JPG to PDF Converter"

    Public Shared __AppDataProductName As String = "JPG_to_PDF_Converter"

    Public Shared __ProductWebsite As String = "https://www.product-site.example"
    Public Shared __Purchase As String = "https://www.product-site.example/#purchase"
    Public Shared __Contact As String = "https://www.product-site.example/#contact"
    Public Shared __ProductHelp As String = "https://www.product-site.example/help.html"

    Public Shared __DefaultOutputFolder As String = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\BelvoVio Softwares\JPG to PDF Converter\Output"

    Public Shared __AppDataFolder As String = "BelvoVio_Softwares"

    Public Shared __Copyright As String = "Copyright © BelvoVio Softwares. All rights reserved."

    ''' <summary>
    ''' Days left in the trial, set only by CheckCopy and read through DL.
    ''' </summary>
    Private Shared __DL As Integer = 0

    ''' <summary>
    ''' Starts as True and is only cleared by CheckCopy when the registered marker is valid, or when
    ''' entering the trial fails.
    ''' </summary>
    Private Shared __IsTrial As Boolean = True

    ''' <summary>
    ''' Copies each support file with overwrite; the copies run in order, so the first failure skips
    ''' every later file and shows one error box.
    ''' </summary>
    Private Shared Sub CopyProcessorFiles()
        Try
            My.Computer.FileSystem.CopyFile("Support_Files\magick.exe", Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) _
                                     & "\" & __AppDataFolder & "\" & __AppDataProductName & "\magick.exe", True)
            My.Computer.FileSystem.CopyFile("Support_Files\mfc140u.dll", Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) _
                                     & "\" & __AppDataFolder & "\" & __AppDataProductName & "\mfc140u.dll", True)
            My.Computer.FileSystem.CopyFile("Support_Files\msvcp140.dll", Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) _
                                     & "\" & __AppDataFolder & "\" & __AppDataProductName & "\msvcp140.dll", True)
            My.Computer.FileSystem.CopyFile("Support_Files\msvcp140_1.dll", Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) _
                                     & "\" & __AppDataFolder & "\" & __AppDataProductName & "\msvcp140_1.dll", True)
            My.Computer.FileSystem.CopyFile("Support_Files\msvcp140_2.dll", Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) _
                                     & "\" & __AppDataFolder & "\" & __AppDataProductName & "\msvcp140_2.dll", True)
            My.Computer.FileSystem.CopyFile("Support_Files\msvcp140_atomic_wait.dll", Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) _
                                     & "\" & __AppDataFolder & "\" & __AppDataProductName & "\msvcp140_atomic_wait.dll", True)
            My.Computer.FileSystem.CopyFile("Support_Files\msvcp140_codecvt_ids.dll", Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) _
                                     & "\" & __AppDataFolder & "\" & __AppDataProductName & "\msvcp140_codecvt_ids.dll", True)
            My.Computer.FileSystem.CopyFile("Support_Files\vcomp140.dll", Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) _
                                     & "\" & __AppDataFolder & "\" & __AppDataProductName & "\vcomp140.dll", True)
            My.Computer.FileSystem.CopyFile("Support_Files\vcruntime140.dll", Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) _
                                     & "\" & __AppDataFolder & "\" & __AppDataProductName & "\vcruntime140.dll", True)
            My.Computer.FileSystem.CopyFile("Support_Files\vcruntime140_1.dll", Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) _
                                     & "\" & __AppDataFolder & "\" & __AppDataProductName & "\vcruntime140_1.dll", True)
        Catch ex As Exception
            MsgBox("Error in loading application files, please install application again and retry.", MsgBoxStyle.Critical, __ProductName)
        End Try
    End Sub
    ''' <summary>
    ''' Starts the trial by storing the separator followed by the current tick count, the form
    ''' CalculateTrial later parses.
    ''' </summary>
    Private Shared Function EnterTrial() As Boolean
        Try
            Dim td2 As Long = Now.Ticks
            WriteMyFile(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "\" & __AppDataFolder & "\" & __AppDataProductName & "\" & __SubFile, __SplitKey & td2)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Marks the trial as expired; CheckCopy then keeps __DL at 0 on later runs without recomputing
    ''' the date.
    ''' </summary>
    Private Shared Function EndTrial() As Boolean
        Try
            WriteMyFile(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "\" & __AppDataFolder & "\" & __AppDataProductName & "\" & __SubFile, __SplitKey & "pxe")
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function


    ''' <summary>
    ''' Returns True only when a non-empty marker was decrypted into __FinalData; a missing,
    ''' unreadable or empty file gives False.
    ''' </summary>
    Private Shared Function CheckDataSources() As Boolean
        Try
            Dim fd = ReadMyFile(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "\" & __AppDataFolder & "\" & __AppDataProductName & "\" & __SubFile)
            If fd IsNot Nothing Then
                If fd <> String.Empty Then
                    __FinalData = fd
                    Return True
                Else
                    Return False
                End If
            Else
                ' The relative path is resolved against the current working directory, not the
                ' executable's folder.
                If File.Exists("Support_Files/" & __SubFile) Then
                    ' Copied without overwrite, so if a marker exists but fails to decrypt, this
                    ' copy throws and the catch returns False.
                    My.Computer.FileSystem.CopyFile("Support_Files/" & __SubFile, Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "\" & __AppDataFolder & "\" & __AppDataProductName & "\" & __SubFile)
                    CopyProcessorFiles()
                    fd = ReadMyFile(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "\" & __AppDataFolder & "\" & __AppDataProductName & "\" & __SubFile)
                    If fd IsNot Nothing Then
                        If fd <> String.Empty Then
                            __FinalData = fd
                            Return True
                        Else
                            Return False
                        End If
                    Else
                        Return False
                    End If
                Else
                    Return False
                End If
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Writes the text as ASCII through a TripleDES stream and returns False on any failure instead
    ''' of throwing.
    ''' </summary>
    Private Shared Function WriteMyFile(pFilePath As String, pData As String) As Boolean
        Try
            Dim r As New FileStream(pFilePath, FileMode.Create, FileAccess.Write)
            Dim des As TripleDES = New TripleDESCryptoServiceProvider
            Dim cs As New CryptoStream(r, des.CreateEncryptor(__LetMeIn, __iv), CryptoStreamMode.Write)
            ' ASCII turns any non-ASCII character in pData, such as in a user name, into a
            ' question mark.
            Dim bt As Byte() = Encoding.ASCII.GetBytes(pData)
            cs.Write(bt, 0, bt.Length)
            ' A zero byte ends the text so ReadMyFile knows where the data stops inside the padded
            ' ciphertext.
            cs.WriteByte(0)
            cs.Close()
            r.Close()
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Returns Nothing when the file is missing or decryption fails, and otherwise the text up to
    ''' the zero terminator.
    ''' </summary>
    Private Shared Function ReadMyFile(pFilePath As String) As String
        Try
            Dim fi As New FileInfo(pFilePath)
            If fi.Exists = False Then
                Return Nothing
            End If
            Dim r As New FileStream(pFilePath, FileMode.Open, FileAccess.Read)
            Dim des As TripleDES = New TripleDESCryptoServiceProvider
            Dim cs As New CryptoStream(r, des.CreateDecryptor(__LetMeIn, __iv), CryptoStreamMode.Read)
            Dim sb As New StringBuilder
            Dim nx As Integer
            ' The loop bound is the encrypted length, which is never less than the decrypted text,
            ' so the terminator from WriteMyFile ends the loop first.
            For i = 0 To r.Length - 1
                nx = cs.ReadByte
                If nx = 0 Then
                    Exit For
                End If
                sb.Append(Convert.ToChar(nx))
            Next
            cs.Close()
            r.Close()
            Return sb.ToString
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' In-memory encryption with the same key and IV; unlike WriteMyFile it adds no zero
    ''' terminator, and it returns Nothing on failure.
    ''' </summary>
    Private Shared Function EncryptMyString(pString As String) As Byte()
        Try
            Dim des As TripleDESCryptoServiceProvider = New TripleDESCryptoServiceProvider
            Dim src() As Byte = Encoding.ASCII.GetBytes(pString)
            Dim ct As ICryptoTransform = des.CreateEncryptor(__LetMeIn, __iv)
            Dim ms As MemoryStream = New MemoryStream
            Dim cs As CryptoStream = New CryptoStream(ms, ct, CryptoStreamMode.Write)
            cs.Write(src, 0, src.Length)
            ' Adds the final padded block; without it the last partial block would never reach the
            ' memory stream.
            cs.FlushFinalBlock()
            ms.Position = 0
            Dim buffer(0 To ms.Length - 1) As Byte
            ms.Read(buffer, 0, ms.Length)
            cs.Close()
            Return buffer
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Reverses EncryptMyString on a byte array; a wrong key, bad padding or Nothing input ends in
    ''' the catch and returns Nothing.
    ''' </summary>
    Private Shared Function DecryptMyBytes(pBytes() As Byte) As String
        Try
            Dim des As TripleDESCryptoServiceProvider = New TripleDESCryptoServiceProvider
            Dim ct As ICryptoTransform = des.CreateDecryptor(__LetMeIn, __iv)
            Dim ms As MemoryStream = New MemoryStream()
            Dim cs As CryptoStream = New CryptoStream(ms, ct, CryptoStreamMode.Write)
            cs.Write(pBytes, 0, pBytes.Length)
            cs.FlushFinalBlock()
            ms.Position = 0
            Dim buffer(0 To ms.Length - 1) As Byte
            ms.Read(buffer, 0, ms.Length)
            cs.Close()
            Return System.Text.Encoding.ASCII.GetString(buffer)
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    Public Shared ReadOnly Property TD() As Integer
        Get
            Return __TD
        End Get
    End Property

    Public Shared ReadOnly Property DL() As Integer
        Get
            Return __DL
        End Get
    End Property

    Public Shared Property IsTrial() As Boolean
        Get
            Return __IsTrial
        End Get
        Set(value As Boolean)
            __IsTrial = value
        End Set
    End Property


    ''' <summary>
    ''' Parses the separator plus tick count written by EnterTrial and returns days left, clamped to
    ''' 0 for bad, future or expired dates.
    ''' </summary>
    Private Shared Function CalculateTrial(pFileData As String) As Integer
        Try
            ' A string that starts with the separator splits into an empty first part and the tick
            ' text, so a trial record gives exactly two parts.
            Dim FileData() As String = pFileData.Split(New String() {__SplitKey}, StringSplitOptions.None)
            If FileData.Length = 2 Then
                Dim td As Date = New Date(Convert.ToInt64(FileData(1)))
                ' Counting whole days between the two dates ignores time of day; for a Day
                ' interval the week arguments have no effect.
                Dim DateDifference As Long = DateDiff(DateInterval.Day, td.Date, Date.Now.Date, FirstDayOfWeek.Saturday, FirstWeekOfYear.FirstFullWeek)
                If DateDifference >= 0 Then
                    ' For example, a trial begun four calendar days ago gives 15 - 4 = 11, and one
                    ' begun fifteen days ago gives 0.
                    Dim dl As Integer = __TD - Convert.ToInt32(DateDifference)
                    If dl > 0 Then
                        Return dl
                    Else
                        Return 0
                    End If
                Else
                    Return 0
                End If
            Else
                Return 0
            End If
        Catch ex As Exception
            Return 0
        End Try
    End Function


    ''' <summary>
    ''' Returns the 16-byte hash as 32 lowercase hex characters, each byte padded to two digits, or
    ''' an empty string on failure.
    ''' </summary>
    Private Shared Function EncryptStringMD5(pStrToEncrypt As String) As String
        Try
            Dim str_raw As Byte() = New UTF8Encoding().GetBytes(pStrToEncrypt)
            Dim md5 As MD5CryptoServiceProvider = New MD5CryptoServiceProvider()
            Dim Str_Hash As Byte() = md5.ComputeHash(str_raw)
            Dim Str As String = ""
            For i = 0 To Str_Hash.Length - 1
                Str += Convert.ToString(Str_Hash(i), 16).PadLeft(2, "0"c)
            Next
            Return Str.PadLeft(32, "0"c)
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' A registered record splits into an empty part, the marker and the user name, so it is valid
    ''' only with exactly three parts; a name holding the separator gives more and fails.
    ''' </summary>
    Private Shared Function CheckUserData(pFileData As String) As Boolean
        Try
            Dim FileData() As String = pFileData.Split(New String() {__SplitKey}, StringSplitOptions.None)
            If FileData.Length = 3 Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception

        End Try
    End Function

    ''' <summary>
    ''' Stores the registered marker followed by the user name; the result of WriteMyFile is not
    ''' checked.
    ''' </summary>
    Public Shared Function RegTrial(pUser As String) As Boolean
        Try
            WriteMyFile(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "\" & __AppDataFolder & "\" & __AppDataProductName & "\" & __SubFile, __SplitKey & "ger" & __SplitKey & pUser)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Must run before DL or IsTrial are read, since only this method sets them from the marker
    ''' file.
    ''' </summary>
    Public Shared Sub CheckCopy()
        Try
            Dim IsTD As Boolean = CheckDataSources()
            If IsTD = True Then
                ' Mid returns a shorter string for short data, which then matches no marker and
                ' falls through to the trial date branch.
                Dim rType As String = Mid(__FinalData, 1, 8)
                ' No method here writes this marker, so it comes only from the seed file and is
                ' replaced by a dated trial record on first run.
                If rType = __SplitKey & "rnu" Then
                    __IsTrial = True
                    Dim IsSuccess As Boolean = EnterTrial()
                    If IsSuccess = True Then
                        __DL = __TD
                        __IsTrial = True
                    Else
                        __DL = 0
                        __IsTrial = False
                    End If
                ElseIf rType = __SplitKey & "ger" Then
                    Dim IsOk As Boolean = CheckUserData(__FinalData)
                    If IsOk = True Then
                        __IsTrial = False
                    Else
                        __DL = 0
                        If __DL = 0 Then
                            EndTrial()
                        End If
                        __IsTrial = True
                    End If
                ElseIf rType = __SplitKey & "pxe" Then
                    __DL = 0
                    __IsTrial = True
                Else
                    __IsTrial = True
                    __DL = CalculateTrial(__FinalData)
                    If __DL = 0 Then
                        EndTrial()
                    End If
                End If
            Else
                __DL = 0
                __IsTrial = True
            End If
        Catch ex As Exception
            __DL = 0
            __IsTrial = True
        End Try
    End Sub

    ''' <summary>
    ''' The first nine characters are the payload and the next sixteen must equal characters derived
    ''' from the hash of the payload joined with the salt field.
    ''' </summary>
    Public Shared Function ValidateKey(pKey As String) As Boolean
        Try
            Dim KeyPart As String = Mid(pKey, 1, 9)
            Dim Hash As String = EncryptStringMD5(KeyPart & __LetMeInString)
            Dim NewKey As String = KeyPart
            For i = 1 To 16
                ' Each hex pair of the hash picks one character; for example "a7" is 167, 167 Mod
                ' 32 is 7, and Mid at position 8 gives "7".
                Dim charIndex As Long = CLng("&H" & Mid(Hash, (i * 2) - 1, 2)) Mod 32
                NewKey = NewKey & Mid(VALID_CHARS, CInt(charIndex + 1), 1)
            Next
            ' The comparison is exact and case-sensitive, so a key of any length other than 25
            ' characters never matches.
            If NewKey = pKey Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function

End Class
