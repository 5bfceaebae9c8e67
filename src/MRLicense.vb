''' <summary>
''' The 30-day trial and the unlock code. MRLicense.txt in the program's folder holds the date of
''' the first run (yyyy-MM-dd) on its first line and, once one has been accepted, the unlock code
''' on its second. The device code comes from the machine's name, and the only unlock code that
''' is accepted is the checksum that Unlock_Code makes of it.
''' </summary>
Module MRLicense

    Function LicenseFile() As String
        Return IO.Path.Combine(IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().Location), "MRLicense.txt")
    End Function

    Public Function Device_Code() As String
        Dim n As Integer = 0
        For Each c As Char In Environment.MachineName.ToUpper
            n = (n * 31 + AscW(c)) Mod 1000000
        Next
        Return n.ToString("000000")
    End Function

    Private Function Unlock_Code(ByVal device As String) As String
        Dim n As Integer = 7
        For Each c As Char In device
            n = (n * 17 + AscW(c) * 13) Mod 100000000
        Next
        Return n.ToString("00000000")
    End Function

    ''' <summary>
    ''' -1 when the stored unlock code fits this device, else the days left of the trial (0 once
    ''' it has run out). The first call writes the state file with today's date.
    ''' </summary>
    Public Function Check_shareware() As Integer
        If IO.File.Exists(LicenseFile) = False Then IO.File.WriteAllLines(LicenseFile, {Today.ToString("yyyy-MM-dd"), ""})
        Dim sLines() As String = IO.File.ReadAllLines(LicenseFile)
        If sLines.Length > 1 AndAlso sLines(1) = Unlock_Code(Device_Code()) Then Return -1
        Dim firstRun As Date = Date.ParseExact(sLines(0), "yyyy-MM-dd", Globalization.CultureInfo.InvariantCulture)
        Dim iLeft As Integer = 30 - CInt(DateDiff(DateInterval.Day, firstRun, Today))
        If iLeft < 0 Then iLeft = 0
        Return iLeft
    End Function

    Public Function Lic_Check(ByVal showMsg As Boolean, ByVal title As String) As Boolean
        Dim iLeft As Integer = Check_shareware()
        If iLeft = -1 Then Return True
        If iLeft = 0 Then
            If showMsg Then MsgBox("The trial period has expired!!!", MsgBoxStyle.Critical, title)
            Return False
        End If
        If showMsg Then MsgBox("Trial version: " & iLeft & " days left.", MsgBoxStyle.Information, title)
        Return True
    End Function

    ''' <summary>Stores the unlock code only when it is the one for this device.</summary>
    Public Function Activate(ByVal code As String) As Boolean
        If code <> Unlock_Code(Device_Code()) Then Return False
        Check_shareware() ' writes the state file if this is the first run
        IO.File.WriteAllLines(LicenseFile, {IO.File.ReadAllLines(LicenseFile)(0), code})
        Return True
    End Function
End Module
