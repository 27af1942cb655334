' Runs a startup splash form that stops a second copy of the program, makes sure two settings INI
' files exist, and reads the stored settings. It turns any .rrl or .rre file passed on the command
' line into the library path to open. It builds a machine ID from the system volume serial and the
' processor ID, and compares it with the stored registration value to either show registration or
' allow start-up. Load only sets the shared flOK2Start flag; timerProceed polls that flag and
' opens the library window once it is True.
Option Strict Off
Option Explicit On
Imports System.Security.Permissions
Imports System.IO
Imports System.IO.SeekOrigin
Imports System.Environment
Imports VB = Microsoft.VisualBasic
Imports System.Runtime.InteropServices
Imports Microsoft.Win32
Imports System.Management
Imports System.Text

Friend Class frmSplash
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Passed to every ReadIni and WriteIni call in this form and to LoadPulledSettings.
    ''' </summary>
    Private Const m_CryptoKey As String = "2wAtadOusIhTaeyr"

    Private Sub frmSplash_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim strEmailRegSplashPSWD As String
        Dim strUserNameSplash As String
        Dim flOKToWriteSetting2 As Boolean
        Dim flOKToStartSplash As Boolean
        Dim strCommandLine As String()
        Dim strCmdSwtchXtension As String
        Dim lngHwnd As Integer
        Dim lngShowResult As Integer

        '#####################################################
        '#### disallow duplicate instances ###################
        '#####################################################
        If System.Diagnostics.Process.GetProcessesByName(System.Diagnostics.Process.GetCurrentProcess.ProcessName).Length > 1 Then
            ' Finds a window whose title equals this form's caption and shows it maximized (Win32
            ' show command 3), then this second process exits before doing any other work.
            lngHwnd = FindWindow(vbNullString, Text)
            lngShowResult = ShowWindow(lngHwnd, 3)
            Application.Exit()
            Exit Sub
        End If
        '#### End of disallow duplicate instances ############
        '#####################################################

        strTempHackThisJerkwater = GetMyBoxID()
        ' Starts False so the timer cannot move on to the library window until the registration
        ' check below succeeds.
        flOK2Start = False 'the app is not ok to start
        flOKToWriteSetting2 = True
        'Need to make sure we have ini's right away...
        BookFolderExists()

        Dim objTempINIFile As StreamReader = Nothing
        ' Opening each INI file for reading checks that it exists; an IOException, such as file
        ' not found, creates it as an empty file, so the ReadIni calls below always have a file to
        ' read.
        Try
            objTempINIFile = File.OpenText(sCommonApplicationDataPath & sIniPath)
            objTempINIFile.Close()
        Catch ioEx As IOException
            Dim objINIFile As StreamWriter = New StreamWriter(sCommonApplicationDataPath & sIniPath)
            objINIFile.Close()
        End Try
        Try
            objTempINIFile = File.OpenText(sApplicationDataPath & sIniPath)
            objTempINIFile.Close()
            objTempINIFile.Dispose()
        Catch ioEx As IOException
            Dim objINIFile As StreamWriter = New StreamWriter(sApplicationDataPath & sIniPath)
            objINIFile.Close()
        End Try
        Try
            If Not objTempINIFile Is Nothing Then
                objTempINIFile.Close()
                objTempINIFile.Dispose()
            End If
        Catch ex1 As Exception
        End Try
        '*********************************************************
        ' Common file base location 
        '*********************************************************
        strEmailRegSplashPSWD = modINI.ReadIni(sCommonApplicationDataPath & sIniPath, "Settings", "Setting01", "", m_CryptoKey)
        strUserNameSplash = modINI.ReadIni(sCommonApplicationDataPath & sIniPath, "Settings", "Setting02", "", m_CryptoKey)
        '*********************************************************
        ' Local file base location
        '*********************************************************
        strLastFilePath = modINI.ReadIni(sApplicationDataPath & sIniPath, "Settings", "UserSetting00", "", m_CryptoKey)
        LoadPulledSettings(m_CryptoKey)
        '*********************************************************
        '** Check if file association
        '*********************************************************
        '** If a file with the *.rrl or *.rre extension is clicked,
        '** Windows "sends" this program the file name.
        '
        '** Pre-determine if a call to open a file...
        strCommandLine = System.Environment.GetCommandLineArgs
        ' Element 0 is the program's own path, so a second element is the file Windows passed in.
        If strCommandLine.Length > 1 Then
            strCmdSwtch = strCommandLine(1)
            strCmdSwtchXtension = System.IO.Path.GetExtension(strCommandLine(1))
            blnByCommandSwitch = True
            If strCmdSwtchXtension.ToLower = ".rrl" Then
                strCmdSwtchTpe = "library"
            End If
            If strCmdSwtchXtension.ToLower = ".rre" Then
                strCmdSwtchTpe = "export"
            End If
            ' Any extension other than .rrl or .rre leaves the type empty, and the switch is then
            ' ignored.
            If strCmdSwtchTpe = "" Then
                blnByCommandSwitch = False
            End If
        End If
        If blnByCommandSwitch And strCmdSwtchTpe = "library" Then
            ' Quote marks are removed, and the path is saved as UserSetting00 so that the next
            ' plain launch reopens this library.
            strLibraryPath = VB.Replace(strCmdSwtch, Chr(34), "")
            flOKToWriteSetting2 = WriteIni(sApplicationDataPath & sIniPath, "Settings", "UserSetting00", strLibraryPath, m_CryptoKey)
        Else
            strLibraryPath = strLastFilePath
        End If
        ' An empty stored value means the machine was never registered, so it never matches.
        If strEmailRegSplashPSWD = "" Then
            flOKToStartSplash = False
        Else
            ' Both sides are trimmed, so extra spaces in the stored value do not cause a mismatch.
            If Trim(strTempHackThisJerkwater) = Trim(strEmailRegSplashPSWD) Then
                flOKToStartSplash = True
            Else
                flOKToStartSplash = False
            End If
        End If
        ' blnForceRegister sends the user to registration even when the IDs match.
        If flOKToStartSplash = False Or blnForceRegister Then
            '*** Open a window to Register.
            FirstUse()
        Else
            '*** ok to open app.
            '
            'Update the splash screen with the name of the registered user.
            lblUserSplash.Text = modINI.ReadIni(sCommonApplicationDataPath & sIniPath, "Settings", "Setting05", strUserName, m_CryptoKey)
            lblVersion.Text = "v. " & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Revision & "." & My.Application.Info.Version.Build
            flOK2Start = True
        End If

    End Sub
    '#######################################################################################
    '** This is run the first time the program is installed and activated.
    '#######################################################################################
    Public Sub FirstUse()

        frmRegisterUser.Show()
    End Sub

    Private Sub timerProceed_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles timerProceed.Tick

        ' The timer keeps ticking with no effect until flOK2Start becomes True; the library window
        ' is then shown, initialized, and the splash closed, in that order.
        If flOK2Start = True Then
            timerProceed.Enabled = False
            Call frmDorberexLibrary.Show()
            Call frmDorberexLibrary.myInitialize()
            Me.Close()
        End If

    End Sub

    ''' <summary>
    ''' Reads ProductID first under CurrentVersion and then under Windows NT\CurrentVersion, uses a
    ''' fixed literal if both are empty, and strips the dashes.
    ''' </summary>
    Public Function getProductID() As String
        Dim sPath As String = "SOFTWARE\Microsoft\Windows\CurrentVersion"
        Dim sValue As String = ""
        ' HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Windows NT\CurrentVersion\ProductID 
        Try
            Dim objRegistryKey As RegistryKey = Registry.LocalMachine
            ' If a subkey is missing, OpenSubKey returns Nothing and the next call throws; the
            ' exception is swallowed and whatever sValue held at that point is returned.
            Dim objSubKey As RegistryKey = objRegistryKey.OpenSubKey(sPath)
            sValue = objSubKey.GetValue("ProductID", "").ToString
            If (sValue = "") Then
                'try another place... in a windows XP system ..an update not tried.
                sPath = "SOFTWARE\Microsoft\Windows NT\CurrentVersion"
                objSubKey = objRegistryKey.OpenSubKey(sPath)
                sValue = objSubKey.GetValue("ProductID", "").ToString
                If (sValue = "") Then
                    'New version of Windows capture on an CL2 (XP) inst. marked as OEM DVC.
                    sValue = "89578-OEM-7332157-00061"
                End If
            End If
            sValue = VB.Replace(sValue, "-", "")
            objRegistryKey.Close()
        Catch ex As Exception
        End Try
        Return sValue
    End Function
    ''' <summary>
    ''' Concatenates the volume serial and the processor ID and maps each character through
    ''' GetNumeric; for example, "1A2B" + "BFEB" gives "1812" + "1031" = "18121031".
    ''' </summary>
    Public Function GetMyBoxID() As String
        Dim strMyBoxID As String = ""
        Dim sb As New StringBuilder
        Dim myBoxID As String
        strMyBoxID = GetHDSerial()
        strMyBoxID &= GetCPUId()
        For i As Integer = 0 To strMyBoxID.Length - 1
            sb.Append(GetNumeric(strMyBoxID.Substring(i, 1)))
        Next
        myBoxID = sb.ToString
        Return myBoxID
    End Function

    Private Function GetHDSerial() As String
        Dim objHD As ManagementObject
        Dim objPropData As PropertyData
        Dim strHDSerial_1 As String
        ' The first two characters of sWinPath (for example "C:") select the WMI logical disk
        ' whose serial is read.
        objHD = New ManagementObject("Win32_LogicalDisk.DeviceID=""" + sWinPath.Substring(0, 2) + """")
        objPropData = objHD.Properties("VolumeSerialNumber")
        strHDSerial_1 = objPropData.Value.ToString
        Return strHDSerial_1
    End Function

    Private Function GetCPUId() As String
        Dim retVal As String = String.Empty
        Dim MOC As ManagementClass = New ManagementClass("Win32_Processor")
        Dim MOC2 As ManagementObjectCollection = MOC.GetInstances()

        ' Only the first processor reporting a non-empty ProcessorId counts; later instances are
        ' skipped once retVal is set.
        For Each mo As ManagementObject In MOC2
            If retVal = String.Empty Then
                retVal = mo.Properties("ProcessorId").Value.ToString
            End If
        Next

        Return retVal
    End Function

    Private Function GetNumeric(ByVal value As String) As String
        ' Digits pass through unchanged; the letters A to F map to fixed digits, and every other
        ' character, including lowercase letters, becomes "9" because the Select Case comparison
        ' is case-sensitive.
        If IsNumeric(value) Then
            Return value
        Else
            Select Case value
                Case "A"
                    Return "8"
                Case "B"
                    Return "1"
                Case "C"
                    Return "7"
                Case "D"
                    Return "4"
                Case "E"
                    Return "3"
                Case "F"
                    Return "0"
                Case Else
                    Return "9"
            End Select
        End If

    End Function
End Class
