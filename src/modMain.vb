' Starts the application and holds its shared forms and default colours. Main refuses to run a
' second copy, then points strINI_Location at settings.ini beside the executable and makes sure
' that file and the Updates folder exist. It reads the always-on-top flag and two colours from the
' file before showing the main form. The location must be set before any INI read, since each read
' passes it as the file.
Option Compare Text

Imports Microsoft.VisualBasic

Module modMain
    
    Public wndMain As New FrmMain()
    Public wndFindReplace As New FrmFindReplace
    Public strTestInfo As String
    Public oDefaultTitleColour As System.Drawing.Color
    Public oDefaultBodyColour As System.Drawing.Color
    Public intIDS As Integer = 0
    
    <STAThread()> _
    Public Sub Main()
        
        Main(System.Environment.GetCommandLineArgs())
        
    End Sub
    
    Private Sub Main(ByVal strArguments As String())
        
        Dim strGotMsg As String = ""
        Dim strException As String = ""
        
        ' UBound is the highest index, so it is 0 with only this process and 1 once a second copy
        ' with the same name runs.
        If UBound(System.Diagnostics.Process.GetProcessesByName(System.Diagnostics.Process.GetCurrentProcess.ProcessName)) > 0 Then
            
            Dim strMessage As String
            
            ' If there is already another instance of this application running.
            strMessage = "It has been detected that there is another version of this application already running." + vbNewLine + vbNewLine
            
            strMessage = strMessage & "This application will now be closed." & vbNewLine
            
            MsgBox(strMessage, MsgBoxStyle.Exclamation, System.Reflection.Assembly.GetExecutingAssembly.GetName.Name & " Already Running")
            
            Application.Exit()
            
            Exit Sub
            
        End If
        
        strINI_Location = Application.StartupPath & "\settings.ini"
        
        strTestInfo = ""
        
        ' create the updates directory
        Directory_Create(Application.StartupPath & "\Updates")
        
        ' Initaializing the settings file
        If Not (File_Exists(strINI_Location)) Then
            ' Append mode creates the missing file, and the header line gives it content before
            ' the settings below are read.
            FileOpen(1, strINI_Location, OpenMode.Append)
            PrintLine(1, "; PinNotes Settings:")
            PrintLine(1, "")
            FileClose(1)
        End If
        
        ' CBool turns the stored text "0" into False; text that is neither numeric nor True/False
        ' makes CBool throw.
        If CBool(INI_GetSetting(strINI_Location, "MainWindow", "AlwaysOnTop", "0")) Then
            wndMain.TopMost = True
            wndMain.mnuAlwaysOnTop.Checked = True
        Else
            wndMain.TopMost = False
            wndMain.mnuAlwaysOnTop.Checked = False
        End If
        
        ' The setting is stored as a signed ARGB integer, and the given default is used when the
        ' key is absent.
        oDefaultTitleColour = System.Drawing.Color.FromArgb( _
                    CInt(INI_GetSetting(strINI_Location, _
                    "Colours", _
                    "TitleColour", _
                    "-2180985")))
                    
        oDefaultBodyColour = System.Drawing.Color.FromArgb( _
                    CInt(INI_GetSetting(strINI_Location, _
                    "Colours", _
                    "BodyColour", _
                    "-663885")))
        
        RecentFilenames_Open()
        
        wndMain.niSystemTray.Icon = wndMain.Icon
        wndMain.niSystemTray.InitializeLifetimeService()
        
        wndMain.tmrChecker.Enabled = True
        
        wndMain.wndUpdateTooltip()
        
        ' Run blocks here until the main form closes.
        System.Windows.Forms.Application.Run(wndMain)
        
    End Sub
    
    ''' <summary>
    ''' The tray icon is disposed first so it does not linger in the notification area after exit.
    ''' </summary>
    Public Sub CloseProgram()
        ' Destroy Tray Object
        wndMain.niSystemTray.Dispose()
        
        ' Destroy Programs Main Form
        wndFindReplace.Dispose()
        wndMain.Dispose()
        
    End Sub
    
End Module
