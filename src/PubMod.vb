Imports System.Runtime.InteropServices
Imports System.Management
Imports Microsoft.Win32


Module PubMod
    Public dStart, dEnd As Date
    Public iCount As Integer = 0
    Public bDemo As Boolean
    Public Declare Function GetSystemDirectory Lib "kernel32" Alias "GetSystemDirectoryA" (ByVal lpBuffer As String, ByVal nSize As Long) As Long
    Public Declare Function GetWindowsDirectory Lib "kernel32" Alias "GetWindowsDirectoryA" (ByVal lpBuffer As String, ByVal nSize As Long) As Long
    Declare Auto Function PlaySound Lib "winmm.dll" (ByVal lpszSoundName As String, ByVal hModule As Integer, ByVal dwFlags As Integer) As Integer

    Public Function OpenURL(ByVal URL As String) As Long
        Process.Start("IExplore", URL)
    End Function
    Public Function WriteLicense(ByVal sQTY As String) As Boolean
        Dim iWindir As Integer
        Dim DataFile, Windir As String
        Windir = Space(255)
        Try
            iWindir = GetWindowsDirectory(Windir, 255)

            ' GetWindowsDirectory returns the path length, which cuts the padded buffer down to
            ' the path.
            DataFile = Microsoft.VisualBasic.Left(Windir, iWindir) & "\IWBB.dat"
            If System.IO.File.Exists(DataFile) Then
                System.IO.File.Delete(DataFile)
            End If
            ' The file was deleted just before, so appending leaves exactly one line: a trial
            ' expiry date or the registered marker.
            Dim sw As New IO.StreamWriter(DataFile, True)
            sw.WriteLine(sQTY)
            sw.Flush()
            sw.Close()

        Catch ex As Exception
            Return False
        End Try
        Return True
    End Function
    Public Sub ShutDown()
        Dim EWX_LOGOFF As Object = 0
        Dim EWX_REBOOT As Object = 2
        Dim EWX_FORCE As Object = 4
        Dim EWX_FORCEREBOOT As Object = 6
        Dim EWX_POWEROFF As Object = 8
        Dim ObjWMIService, colOperatingSystems, objOperatingSystem
        ' 12 is EWX_POWEROFF (8) plus EWX_FORCE (4), so running programs are closed without a
        ' chance to save.
        Dim ShutdownValue As Object = 12

        ' The Shutdown privilege has to be requested in the moniker, or Win32Shutdown is refused.
        ObjWMIService = GetObject("winmgmts:{(Shutdown)}")
        colOperatingSystems = ObjWMIService.ExecQuery("Select * from Win32_OperatingSystem")
        For Each objOperatingSystem In colOperatingSystems

            objOperatingSystem.Win32Shutdown(ShutdownValue)
        Next
    End Sub

    Public Function ChangePhone(ByVal sPhone As String) As String
        ' Lets the loop below carry on past an error in Asc or Mid.
        On Error Resume Next
        Dim ssPhone As String
        Dim iLen, iCount As Integer
        iLen = sPhone.Length
        ' Input shorter than six characters is returned untouched.
        If iLen < 6 Then
            Return sPhone
        End If

        sPhone = Replace(sPhone, "(", "")
        sPhone = Replace(sPhone, ")", "")
        sPhone = Replace(sPhone, "-", "")
        iLen = sPhone.Length
        For iCount = iLen To 1 Step -1

            If Asc(Mid(sPhone, iCount, 1)) > 57 Or Asc(Mid(sPhone, iCount, 1)) < 48 Then
                sPhone = Mid(sPhone, 1, iCount - 1) & Mid(sPhone, iCount + 1, iLen - iCount) & " "
                iLen -= 1
            End If

        Next


        ' For example "555-123-4567" becomes "(555)123-4567"; input of only brackets and dashes
        ' gives "()-", returned as empty.
        ssPhone = "(" & Microsoft.VisualBasic.Left(sPhone, 3) & ")" & Mid(sPhone, 4, 3) & "-" & Mid(sPhone, 7, 4)
        If ssPhone = "()-" Then
            ssPhone = ""
        End If
        Return ssPhone


    End Function
    Public Function ReadLicense() As String
        Dim iWindir As Integer
        Dim Windir, DataFile, ls As String
        Dim sr As System.IO.StreamReader
        Windir = New String("0", 255)
        DataFile = ""
        ls = System.Windows.Forms.Application.StartupPath
        If Strings.Mid(ls, ls.Length, 1) <> "\" Then
            ls = ls + "\"
        End If
        ls += "sydelia.exe"

        Try
            iWindir = GetWindowsDirectory(Windir, 255)

            DataFile = Microsoft.VisualBasic.Left(Windir, iWindir) & "\IWBB.dat"

            ' OpenOrCreate makes a missing file read as empty, which starts the trial set-up
            ' below.
            sr = New IO.StreamReader(New IO.FileStream(DataFile, IO.FileMode.OpenOrCreate))
            DataFile = RTrim(sr.ReadLine())
            sr.Close()

        Catch
            Return ""
        End Try
        If DataFile.Length = 0 Then
            ' An empty first line starts a seven-day trial stored as its expiry date and adds the
            ' startup entry.
            DataFile = Format(Today.AddDays(7), "MM/dd/yyyy")
            WriteLicense(DataFile)
            Call SaveToRegistry("Software\Microsoft\Windows\CurrentVersion\Run", "sydelia", ls)
        End If


        Return DataFile
    End Function

    Public Function GetFromRegistry(ByVal KeyPath As String, ByVal ValueName As String) As String
        Try
            Dim rkKey As RegistryKey = Registry.LocalMachine.OpenSubKey(KeyPath, False)
            If Not rkKey Is Nothing Then
                ' A missing key skips this branch and the function returns Nothing, not empty.
                Dim retval As String = CType(rkKey.GetValue(ValueName, ""), String)
                rkKey.Close()
                Return retval
            End If
        Catch ex As Exception
            Return ""
        End Try


    End Function


    Public Sub SaveToRegistry(ByVal KeyPath As String, ByVal ValueName As String, ByVal ValueData As Object)
        Try
            Dim rkKey As RegistryKey = Registry.LocalMachine.OpenSubKey(KeyPath, True)
            If rkKey Is Nothing Then
                rkKey = Registry.LocalMachine.CreateSubKey(KeyPath)
            End If
            rkKey.SetValue(ValueName, ValueData)
            rkKey.Close()

        Catch ex As Exception
            ' The cause is discarded, and ReadLicense does not catch this, so it reaches
            ' ReadLicense's caller.
            Throw New Exception("Error saving to registry")
        End Try

    End Sub

    Public Sub DeleteFromRegistry(ByVal KeyPath As String, ByVal ValueName As String)
        Try
            Dim rkKey As RegistryKey = Registry.LocalMachine.OpenSubKey(KeyPath, True)
            rkKey.DeleteValue(ValueName)
            rkKey.Close()
        Catch ex As Exception
        End Try
    End Sub
    Public Function ShowMe() As Boolean
        ' The marker file is consumed, so only the first check after it appears returns True.
        If System.IO.File.Exists("c:\startIW.txt") Then

            System.IO.File.Delete("c:\startIW.txt")
            Return True
        End If
        Return False

    End Function
End Module
