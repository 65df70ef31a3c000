Option Compare Text
Option Strict Off
Option Explicit On

Imports Microsoft.Win32
Module modWindows
    
    ''' <summary>
    ''' Values match the Win32 show-window codes (1 normal, 2 minimized, 3 maximized), so they can
    ''' be passed straight to ShellExecute as nShowCmd.
    ''' </summary>
    Public Enum internet_LoadStyle
        Minimized = 2
        Maximized = 3
        Normal = 1
    End Enum
    
    ''' <summary>
    ''' The "A" aliases are the ANSI entry points, so strings are marshalled as ANSI text.
    ''' </summary>
    Private Declare Function ShellExecute Lib "shell32.dll" Alias "ShellExecuteA" (ByVal hWnd As Integer, ByVal lpOperation As String, ByVal lpFile As String, ByVal lpParameters As String, ByVal lpDirectory As String, ByVal nShowCmd As Integer) As Integer
    Private Declare Function ShellAbout Lib "shell32.dll" Alias "ShellAboutA" (ByVal hWnd As Integer, ByVal szApp As String, ByVal szOtherStuff As String, ByVal hIcon As Integer) As Integer
    Private Declare Function InternetGetConnectedState Lib "wininet" (ByRef lpdwFlags As Integer, ByVal dwReserved As Integer) As Boolean
    Private Declare Function GetUserName Lib "advapi32.dll" Alias "GetUserNameA" (ByVal lpBuffer As String, ByRef nSize As Integer) As Integer
    Private Declare Function GetComputerName Lib "kernel32" Alias "GetComputerNameA" (ByVal lpBuffer As String, ByRef nSize As Integer) As Integer

    ''' <summary>
    ''' Only pulls a window back when its left or top edge sits at or past the primary screen's far
    ''' edge. With a 1920-wide screen and a 272-wide form, Left becomes 1632.
    ''' </summary>
    Public Sub windows_CorrectPosition(ByVal FormName As System.Windows.Forms.Form)
        If FormName.Left >= Screen.PrimaryScreen.Bounds.Width Then
            FormName.Left = Screen.PrimaryScreen.Bounds.Width - FormName.Width - 16
        End If

        If FormName.Top >= Screen.PrimaryScreen.Bounds.Height Then
            FormName.Top = Screen.PrimaryScreen.Bounds.Height - FormName.Height - 16
        End If
    End Sub

    Public Sub windows_GetPosition_Side(ByRef FormName As System.Windows.Forms.Form)
        '                    This function stores/reads the following values to/from the profile (.INI).
        '
        '                    Description:
        '                    Sub Windows_GetPosition_Side will get the X, Y, H and W of the specified FormName.
        '                    If no settings are in the .INI it will set a default of: Left = Screen.Bounds.Width - FormName.Width - 16, Top = Screen.Workarea.Height - FormName.Height - 16, H=312, W=272

        FormName.Left = modFiles.INI_GetSetting(strINI_Location, "Position", "Left", CStr(Screen.PrimaryScreen.Bounds.Width - FormName.Width - 16))
        ' Top defaults against WorkingArea, which leaves out the taskbar, while Left uses the full
        ' Bounds. With a working height of 1040 and a form height of 312, Top is 712.
        FormName.Top = modFiles.INI_GetSetting(strINI_Location, "Position", "Top", CStr(Screen.PrimaryScreen.WorkingArea.Height - FormName.Height - 16))

        ' Size is read after Left and Top, so their defaults use the form's current size, not the
        ' stored one.
        FormName.Height = modFiles.INI_GetSetting(strINI_Location, "Position", "Height", "312")
        FormName.Width = modFiles.INI_GetSetting(strINI_Location, "Position", "Width", "272")
    End Sub
    
    ''' <summary>
    ''' The default centres the form in the working area. With a 1920-wide area and a 400-wide form,
    ''' Left is 760.
    ''' </summary>
    Public Sub windows_GetPosition(ByRef FormName As System.Windows.Forms.Form)
        '                    Get the Screen.Workarea (Screen - windowsTaskbar)
        '                    This function stores/reads the following values to/from the profile (.INI).
        '
        '                    Description:
        '                    Sub Windows_GetPosition will get the X & Y of the FormName.
        '                    If no settings are in the .INI it will set a default of Left =  Screen.Workarea.Width / 2 - FormName.Width / 2
        '                    and Top = Screen.Workarea.Height / 2 - FormName.Height / 2.

        FormName.Left = modFiles.INI_GetSetting(strINI_Location, "Position", "Left", CStr((Screen.PrimaryScreen.WorkingArea.Width / 2) _
                                                   - (FormName.Width / 2)))
        FormName.Top = modFiles.INI_GetSetting(strINI_Location, "Position", "Top", CStr((Screen.PrimaryScreen.WorkingArea.Height / 2) _
                                              - (FormName.Height / 2)))
    End Sub

    ''' <summary>
    ''' Minimized windows report off-screen coordinates, so nothing is saved for them.
    ''' </summary>
    Public Sub windows_SavePosition(ByRef FormName As System.Windows.Forms.Form)
        '                        This function stores/reads the following values to/from the profile (.INI).
        '                        Description:
        '                        Sub Windows_SavePosition will save the X, Y, H and W of the FormName.

        If FormName.WindowState = FormWindowState.Minimized Then Exit Sub

        ' Every form shares these "Position" keys with the readers above, so one stored position
        ' serves all forms.
        modFiles.INI_SaveSetting(strINI_Location, "Position", "Left", CStr(FormName.Left))
        modFiles.INI_SaveSetting(strINI_Location, "Position", "Top", CStr(FormName.Top))
        modFiles.INI_SaveSetting(strINI_Location, "Position", "Height", CStr(FormName.Height))
        modFiles.INI_SaveSetting(strINI_Location, "Position", "Width", CStr(FormName.Width))
    End Sub

    Public Sub windows_About(ByVal Form_hwnd As Integer, ByVal strInfo As String)

        ShellAbout(Form_hwnd, "Windows", strInfo, 1)

    End Sub
    
    Public Function windows_isNetConnected() As Boolean
        '                        Check to see if the user is connected to a network.
        '                        returns TRUE if connected.

        If InternetGetConnectedState(0, 0) Then
            Return True
        Else
            Return False
        End If
    End Function

    Public Function windows_getCurrentUsername() As String
        ' A user name has up to 256 characters and its terminating null.
        Dim strKey As String = Space(257)
        ' intSize passes the buffer length in and gets the written length back, null included.
        Dim intSize As Integer = 257
        GetUserName(strKey, intSize)
        Return Left(strKey, intSize - 1)
    End Function
    
    Public Function windows_getCurrentPCName() As String
        Dim strKey As String = Space(30)
        Dim intSize As Integer = 30
        ' The written length comes back without the terminating null.
        GetComputerName(strKey, intSize)
        Return Left(strKey, intSize)
    End Function
    
    Public Sub windows_OpenWebsite(ByRef FormName As System.Windows.Forms.Form, ByRef strURLAddress As String, ByRef WindowState As internet_LoadStyle)
        Call ShellExecute(FormName.Handle.ToInt32, "Open", strURLAddress, "", "", WindowState)
    End Sub

    Public Sub windows_OpenEmail(ByRef FormName As System.Windows.Forms.Form, ByRef strEmailAddress As String, ByRef strEmailSubject As String, ByRef WindowState As internet_LoadStyle)
        ' Builds a mailto: URI and hands it to the default mail handler.
        Call ShellExecute(FormName.Handle.ToInt32, "Open", "mailto:" & strEmailAddress & "?SUBJECT=" & Uri.EscapeDataString(strEmailSubject), "", "", WindowState)
    End Sub
End Module
