Option Compare Text

Imports System.IO
Imports Microsoft.VisualBasic

''' <summary>
''' Wraps ANSI Win32 calls and VB runtime file calls; the "A" aliases take and return paths as
''' single-byte strings.
''' </summary>
Module modFiles
    
    Private Declare Function GetAttributes Lib "kernel32" Alias "GetFileAttributesA" (ByVal lpSpec As String) As Integer
    
    Private Declare Function SetAttributes Lib "kernel32" Alias "SetFileAttributesA" (ByVal lpSpec As String, ByVal dwAttributes As Integer) As Integer
    
    Private Declare Function SHFileOperation Lib "Shell32.dll" Alias "SHFileOperationA" (ByRef lpFileOp As SHFILEOPSTRUCT) As Integer
    
    Private Declare Function SHEmptyRecycleBin Lib "Shell32.dll" Alias "SHEmptyRecycleBinA" (ByVal hWnd As Integer, ByVal pszRootPath As String, ByVal dwFlags As Integer) As Integer
    
    Private Declare Function ShellExecute Lib "Shell32.dll" Alias "ShellExecuteA" (ByVal hWnd As Integer, ByVal lpOperation As String, ByVal lpFile As String, ByVal lpParameters As String, ByVal lpDirectory As String, ByVal nShowCmd As Integer) As Integer
    
    Private Declare Function PathFileExists Lib "shlwapi.dll" Alias "PathFileExistsA" (ByVal pszPath As String) As Integer
    
    Private Declare Function SearchTreeForFile Lib "IMAGEHLP.DLL" Alias "SearchTreeForFile" (ByVal lpRootPath As String, ByVal lpInputName As String, ByVal lpOutputName As String) As Integer
    
    Private Declare Function MoveFile Lib "kernel32.dll" Alias "MoveFileA" (ByVal lpExistingFileName As String, ByVal lpNewFileName As String) As Integer
    
    Private Declare Function CopyFile Lib "kernel32.dll" Alias "CopyFileA" (ByVal lpExistingFileName As String, ByVal lpNewFileName As String, ByVal bFailIfExists As Integer) As Integer
    
    Private Declare Function DeleteFile Lib "kernel32.dll" Alias "DeleteFileA" (ByVal lpFileName As String) As Integer
    
    ' Used with INI file setting/saving/updating, settings only
    Public Declare Function WritePrivateProfileString Lib "kernel32" Alias "WritePrivateProfileStringA" (ByVal lpApplicationname As String, ByVal lpKeyName As String, ByVal lpString As String, ByVal lpFileName As String) As Integer
    
    Public Declare Function GetPrivateProfileString Lib "kernel32" Alias "GetPrivateProfileStringA" (ByVal lpApplicationname As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByVal lpReturnedString As String, ByVal nSize As Integer, ByVal lpFileName As String) As Integer
    
    ''' <summary>
    ''' Set by Main before any setting is read, so the INI helpers can rely on it after startup.
    ''' </summary>
    Public strINI_Location As String
    
    Public Enum Dialog_Mode
        mdOpen = 0
        mdSave
    End Enum
    
    ''' <summary>
    ''' This layout is passed by reference to SHFileOperationA, so field order and types must keep
    ''' matching the shell structure.
    ''' </summary>
    Private Structure SHFILEOPSTRUCT
        Public hWnd As Integer
        Public wFunc As Integer
        Public pFrom As String
        Public pTo As String
        Public fFlags As Short
        Public fAnyOperationsAborted As Boolean
        Public hNameMappings As Integer
        Public lpszProgressTitle As String
    End Structure
    
    Enum file_LoadStyle
        wsHide = 0
        wsNormal = 1  'default
        wsMinimized = 2
        wsMaximized = 3
        wsNormalNoFocus = 4
        wsMinimizedNoFocus = 6
    End Enum
    
    ''' <summary>
    ''' These are bit flags and may be combined with Or; File_GetAttribute treats a combined value
    ''' as "all of these bits set".
    ''' </summary>
    Enum file_Attributes
    faNormal = 0
    'normal file with no attributes
    faReadOnly = 1
    'readonly file
    faHidden = 2
    'hidden file
    faSystem = 4
    'system file
    faVolume = 8
    'drive volume label (not a file)
    faDirectory = &H10
    'directory (not a file)
    faArchive = &H20
    'file changed since last backup
    faTemporary = &H100
    'temporary file
    faCompressed = &H800
    'compressed file
    End Enum
    
''' <summary>
''' The FOF_ flags are added rather than Or-ed below, which gives the same result only while each
''' flag is a distinct bit added at most once.
''' </summary>
Public Const FO_DELETE As Short = &H3S
Public Const FO_MOVE As Short = &H1S
Public Const FO_COPY As Short = &H2S
Public Const FOF_ALLOWUNDO As Short = &H40S
Public Const FOF_NOCONFIRMATION As Short = &H10S
Public Const FOF_SILENT As Short = &H4S
    
    ''' <summary>
    ''' Reads the whole response into memory first, then writes it to the target file in one call.
    ''' </summary>
    Public Function File_Download(ByRef strDownloadFile As String, ByRef strLocationToStoreFilename As String, ByVal bShowErrors As Boolean) As Boolean
        ' Descr : Downloads a file.
        ' Name  : File_Download()
        ' Notes : Returns the result.
        ' Date  : 8/16/2007
        
        Dim tReadBuffer(100000) As Byte
        ' VB array bounds are inclusive, so the buffer holds 100,001 bytes and this is the room
        ' the first reads may fill.
        Dim iNumberOfBytesToRead As Integer = tReadBuffer.Length
        Dim iNumberOfBytesRead As Integer = 0
        
        Try
            
            ' create request
            Dim objRequest As System.Net.HttpWebRequest = CType(System.Net.WebRequest.Create(strDownloadFile), System.Net.HttpWebRequest)
            
            ' retrieve response
            Dim objResponse As System.Net.HttpWebResponse = CType(objRequest.GetResponse, System.Net.HttpWebResponse)
            
            ' get response stream
            Dim objResponseStream As IO.Stream = objResponse.GetResponseStream()
            
            Do While iNumberOfBytesToRead > 0
                
                ' Read may return fewer bytes than asked, so the offset grows and the remaining
                ' room shrinks by what actually came back; zero means end of stream.
                Dim iNumberOfBytesJustRead As Integer = objResponseStream.Read(tReadBuffer, iNumberOfBytesRead, iNumberOfBytesToRead)
                
                If iNumberOfBytesJustRead = 0 Then
                    Exit Do
                End If
                
                iNumberOfBytesRead = iNumberOfBytesRead + iNumberOfBytesJustRead
                iNumberOfBytesToRead = iNumberOfBytesToRead - iNumberOfBytesJustRead
                
                ' A full buffer is doubled, so a file of any length is read to its end.
                If iNumberOfBytesToRead = 0 Then
                    ReDim Preserve tReadBuffer(tReadBuffer.Length * 2 - 1)
                    iNumberOfBytesToRead = tReadBuffer.Length - iNumberOfBytesRead
                End If
                
            Loop
            
            Dim fsUpdate As System.IO.FileStream = New System.IO.FileStream(strLocationToStoreFilename, System.IO.FileMode.Create, System.IO.FileAccess.Write)
            
            fsUpdate.Write(tReadBuffer, 0, iNumberOfBytesRead)
            
            objResponseStream.Close()
            
            fsUpdate.Close()
            
            ' True only when every step completed; GetResponse raises on an error status, so that
            ' case also lands in the handler and returns False.
            File_Download = True
            
        Catch ex As Exception
            
            ' Without bShowErrors a failure is reported only through the return value.
            If bShowErrors Then
                
                Dim strError As String
                
                strError = "An error occured while trying to download the specific file:" + vbNewLine
                
                strError = strError & strDownloadFile & vbNewLine & vbNewLine
                
                strError = strError & "This function will not continue." & vbNewLine
                
                MsgBox(strError, MsgBoxStyle.Exclamation, "Download File Error")
                
            End If
            
            File_Download = False
            
        End Try
        
    End Function
    
    Public Sub Directory_Create(ByRef strPath As String)
        ' Descr : Creates the directory, ONLY if it does not exist.
        ' Name  : Directory_Create()
        ' Notes : None.
        
        If Not Directory.Exists(strPath) Then Directory.CreateDirectory(strPath)
        
    End Sub
    
    ''' <summary>
    ''' The form's handle owns any dialog the shell shows while emptying.
    ''' </summary>
    Public Sub File_EmptyRecycleBin(ByRef FormName As Form)
        ' Descr : Empties the Recycle Bin.
        ' Name  : File_EmptyRecycleBin()
        ' Notes : None.
        ' Date  : 5/24/2007
        
        SHEmptyRecycleBin(FormName.Handle.ToInt32(), "", 2)
        
    End Sub
    
    ''' <summary>
    ''' FileLen raises when the file is missing; the result is the byte count as decimal text.
    ''' </summary>
    Public Function File_Size(ByRef strFilename As String) As String
        ' Descr : Returns the size of the filename.
        ' Name  : File_Size()
        ' Notes : None.
        ' Date  : 5/19/2005
        
        File_Size = FileLen(strFilename)
        
    End Function
    
    ''' <summary>
    ''' Returns the first match as a full path, or Nothing when none is found.
    ''' </summary>
    Public Function File_Search(ByRef strFilename As String, ByRef strRootPath As String) As String
        ' Descr : Searches in the rootpath specified for filename given.
        ' Name  : File_Search()
        ' Notes : None.
        ' Date  : 5/2004
        
        Dim strTemp As String
        Dim intLocation As Integer
        
        strTemp = Space(512)
        
        If SearchTreeForFile(strRootPath, strFilename, strTemp) Then
            ' The API writes a null-terminated path into the 512-character buffer; everything from
            ' the null on is dropped.
            intLocation = InStr(1, strTemp, Chr(0))
            strTemp = Left(strTemp, intLocation - 1)
            File_Search = strTemp
        Else
            File_Search = Nothing
        End If
        
    End Function
    
    ''' <summary>
    ''' WindowState is passed straight through as the show-window command, so file_LoadStyle values
    ''' must stay equal to those codes.
    ''' </summary>
    Public Sub File_Open(ByRef FormName As Form, ByRef strFilename As String, ByRef WindowState As file_LoadStyle)
        ' Descr : Opens the file given to the startup path given.
        ' Name  : File_Open()
        ' Notes : None.
        ' Date  : 5/2004
        
        ShellExecute(FormName.Handle.ToInt32(), "Open", strFilename, "", "", WindowState)
        
    End Sub
    
    Public Sub File_roWarning(ByRef strFilename As String)
        ' Descr : A small Read-Only warning
        ' Name  : File_roWarning()
        ' Notes : None.
        ' Date  : 5/2005
        
        If File_GetAttribute(strFilename, modFiles.file_Attributes.faReadOnly) Then
            
            Dim strText As String
            
            strText = "This file that you have opened appears to be Read-Only." + vbNewLine & vbNewLine
            
            strText = strText & "You will not be able to make any changes to this file while its open." + vbNewLine
            
            MsgBox(strText, MsgBoxStyle.Exclamation, "File Read-Only Information")
            
        End If
        
    End Sub
    
    ''' <summary>
    ''' Strips the folder and the extension with its dot, e.g. "C:\a\note.txt" gives "note". A name
    ''' without a dot makes the Left length negative, which raises, so the input comes back
    ''' unchanged.
    ''' </summary>
    Public Function File_OnlyFilename(ByRef strFilename As String) As String
        
        On Error GoTo errHandler
        
        Dim strTemp As String
        
        strTemp = File_ShortPath(strFilename)
        
        File_OnlyFilename = Left(strTemp, Len(strTemp) - Len(File_Extension(strTemp)) - 1)
        
        Exit Function
        
errHandler: 
        
        File_OnlyFilename = strFilename
        
    End Function
    
    ''' <summary>
    ''' Missing and read-only files are skipped without notice.
    ''' </summary>
    Public Sub File_Delete(ByRef strFilename As String)
        ' Descr : Deletes a file, ONLY if it exists.
        ' Name  : File_Delete()
        ' Notes : None.
        ' Date  : 5/2005
        
        On Error GoTo errHandler
        
        If File_Exists(strFilename) Then
            
            If Not (File_GetAttribute(strFilename, modFiles.file_Attributes.faReadOnly)) Then
                ' DeleteFile reports failure through its return value rather than raising, so the
                ' message below appears only when the checks themselves raise.
                DeleteFile(strFilename)
            End If
            
        End If
        
        Exit Sub
        
errHandler: 
        
        Dim strText As String
        
        strText = "There was an error while trying to delete the following file:" + vbNewLine
        
        strText = strText & strFilename & vbNewLine & vbNewLine
        
        strText = strText & "Please check that the file is not being used by another program or user." & vbNewLine
        
        MsgBox(strText, MsgBoxStyle.Information, "Deleting File Error")
        
    End Sub
    
    ''' <summary>
    ''' FOF_ALLOWUNDO sends the file to the Recycle Bin instead of removing it outright.
    ''' </summary>
    Public Sub File_DeleteA(ByVal strFilename As String, Optional ByVal bConfirm As Boolean = True, Optional ByVal bSilent As Boolean = False)
        ' Descr : Deletes a file via the system "Delete" command API.
        ' Name  : File_DeleteA()
        ' Notes : None.
        ' Date  : 5/2005
        Dim Op As SHFILEOPSTRUCT
        
        On Error GoTo errHandler
        
        With Op
            .wFunc = FO_DELETE
            ' The shell reads pFrom as a list of null-separated names ending in an empty entry,
            ' hence the two trailing nulls.
            .pFrom = strFilename & vbNullChar & vbNullChar
            .fFlags = FOF_ALLOWUNDO
            
            If Not bConfirm Then
                .fFlags = .fFlags + FOF_NOCONFIRMATION
            End If
            
            If bSilent Then
                .fFlags = .fFlags + FOF_SILENT
            End If
            
        End With
        
        SHFileOperation(Op)
        
        Exit Sub
        
errHandler: 
        
        Dim strText As String
        
        strText = "An error occured while trying to delete the filename" + vbNewLine
        
        strText = strText & strFilename & vbNewLine & vbNewLine
        
        strText = strText & "This function will not continue." & vbNewLine
        
        MsgBox(strText, MsgBoxStyle.Exclamation, "Error Deleting File")
        
    End Sub
    
    ''' <summary>
    ''' Sizes above 1,024 bytes are shown in MB to two places, e.g. 1,572,864 bytes gives "1.5 MB";
    ''' 1,024 or fewer are shown in bytes.
    ''' </summary>
    Public Function File_CorrectSize(ByVal strFilename As String, Optional ByVal bIncludeMB As Boolean = True) As String
        ' Descr : Returns the true size of the filename.
        ' Name  : File_CorrectSize()
        ' Notes : None.
        ' Date  : 9/9/2005
        Dim lngSize As Long
        Dim dblTrueSize As Double
        Dim strCorrectSize As String
        
        lngSize = FileLen(strFilename)
        
        If lngSize > 1024 Then
            dblTrueSize = lngSize / 1024
            
            dblTrueSize = dblTrueSize / 1024
            
            If bIncludeMB Then
                strCorrectSize = Math.Round(dblTrueSize, 2) & " MB"
            Else
                strCorrectSize = Math.Round(dblTrueSize, 2).ToString()
            End If
            
        Else
            
            If bIncludeMB Then
                strCorrectSize = lngSize & " Bytes"
            Else
                strCorrectSize = lngSize.ToString()
            End If
            
        End If
        
        File_CorrectSize = strCorrectSize
        
    End Function
    
    ''' <summary>
    ''' Rename raises when the source is missing or the target exists; any such error returns False.
    ''' </summary>
    Public Function File_Rename(ByRef strOldFilename As String, ByRef strNewFilename As String) As Boolean
        ' Descr : Renames the selected file name.
        ' Name  : File_Rename()
        ' Notes : None.
        ' Date  : 8/2005
        
        On Error GoTo errHandler
        
        Rename(strOldFilename, strNewFilename)
        
        File_Rename = True
        
        Exit Function
        
errHandler: 
        
        File_Rename = False
        
    End Function
    
    ''' <summary>
    ''' Passing 1 for bFailIfExists leaves an existing destination untouched.
    ''' </summary>
    Public Sub File_Copy(ByRef strFilename As String, ByRef strDestination As String)
        ' Descr : File Copy, using straight API.
        ' Name  : File_Copy()
        ' Notes : None.
        ' Date  : 8/2005
        
        CopyFile(strFilename, strDestination, 1)
        
    End Sub
    
    ''' <summary>
    ''' No confirmation is asked and hWnd 0 gives any shell dialog no owner window.
    ''' </summary>
    Public Sub File_CopyA(ByRef strFilename As String, ByRef strDestination As String)
        ' Descr : File Copy, using shell commands.
        ' Name  : File_CopyA()
        ' Notes : Uses the SHFileOperation()
        ' Date  : 5/2005
        
        Dim Op As SHFILEOPSTRUCT
        
        With Op
            .hWnd = 0
            .wFunc = FO_COPY
            ' Both names need the double null terminator that the shell list format expects.
            .pFrom = strFilename & vbNullChar & vbNullChar
            .pTo = strDestination & vbNullChar & vbNullChar
            .fFlags = FOF_ALLOWUNDO + FOF_NOCONFIRMATION
        End With
        
        SHFileOperation(Op)
        
    End Sub
    
    ''' <summary>
    ''' MoveFile does not replace an existing destination.
    ''' </summary>
    Public Sub File_Move(ByRef strFilename As String, ByRef strDestination As String)
        ' Descr : File Move, using straight API.
        ' Name  : File_Move()
        ' Notes : None.
        ' Date  : 8/2005
        
        MoveFile(strFilename, strDestination)
        
    End Sub
    
    Public Sub File_MoveA(ByRef strFilename As String, ByRef strDestination As String)
        ' Descr : File Move, using shell commands.
        ' Name  : File_MoveA()
        ' Notes : Uses the SHFileOperation()
        ' Date  : 8/2005
        
        Dim Op As SHFILEOPSTRUCT
        
        With Op
            .hWnd = 0
            .wFunc = FO_MOVE
            .pFrom = strFilename & vbNullChar & vbNullChar
            .pTo = strDestination & vbNullChar & vbNullChar
            .fFlags = FOF_ALLOWUNDO + FOF_NOCONFIRMATION
        End With
        
        SHFileOperation(Op)
        
    End Sub
    
    ''' <summary>
    ''' PathFileExists is true for folders as well as files.
    ''' </summary>
    Public Function File_Exists(ByRef strFilename As String) As Boolean
        ' Descr : Checks if the file exists
        ' Name  : File_Exists()
        ' Notes : None.
        ' Date  : 5/2005
        '
        ' Documentation about "PathFileExistsA" can be found from
        ' Microsoft MSDN Library
        
        If PathFileExists(strFilename) Then
            File_Exists = True
        Else
            File_Exists = False
        End If
        
    End Function
    
    ''' <summary>
    ''' GetFileAttributesA returns -1 on an unreadable path, and every bit of that is set, so any
    ''' attribute tests True.
    ''' </summary>
    Public Function File_GetAttribute(ByRef strFilename As String, ByVal Attrib As file_Attributes) As Boolean
        ' Descr : Gets whether the file has the attribute given
        ' Name  : File_GetAttribute()
        ' Notes : None.
        ' Date  : 5/2005
        
        If (GetAttributes(strFilename) And Attrib) = Attrib Then
            File_GetAttribute = True
        Else
            File_GetAttribute = False
        End If
        
    End Function
    
    ''' <summary>
    ''' Reads the current bits first so that only Attrib is turned on or off and the other
    ''' attributes are kept.
    ''' </summary>
    Public Sub File_SetAttribute(ByRef strFilename As String, ByVal Attrib As file_Attributes, Optional ByRef bturnOff As Boolean = False)
        ' Descr : Set the attributes of the file.
        ' Name  : File_SetAttribute()
        ' Notes : None.
        ' Date  : 5/2005
        
        Dim intAttributes As Integer
        
        intAttributes = GetAttributes(strFilename)
        
        If bturnOff Then
            SetAttributes(strFilename, intAttributes And Not (Attrib))
        Else
            SetAttributes(strFilename, intAttributes Or Attrib)
        End If
        
    End Sub
    
    ''' <summary>
    ''' Text after the last dot, e.g. "note.txt" gives "txt". With no dot InStrRev returns 0 and the
    ''' whole string comes back.
    ''' </summary>
    Public Function File_Extension(ByRef strFilename As String) As String
        ' Descr : Grabs the file extension of the filename given.
        ' Name  : File_Extension()
        ' Notes : None.
        ' Date  : 6/2004
        
        File_Extension = Mid(strFilename, InStrRev(strFilename, ".") + 1)
        
    End Function
    
    ''' <summary>
    ''' Text after the last backslash; a name without one comes back whole.
    ''' </summary>
    Public Function File_ShortPath(ByRef strFilename As String) As String
        ' Descr : Short path name given, without directory.
        ' Name  : File_ShortPath()
        ' Notes : None.
        ' Date  : 5/2005
        
        File_ShortPath = Mid(strFilename, InStrRev(strFilename, "\") + 1)
        
    End Function
    
    ''' <summary>
    ''' "C:\a\note.txt" gives "C:\a". Without a backslash the length is -1 and Mid raises.
    ''' </summary>
    Public Function File_GetPath(ByRef strFilename As String) As String
        ' Descr : Returns the path of the filename.
        ' Name  : File_GetPath()
        ' Notes : None.
        ' Date  : 5/2006
        
        File_GetPath = Mid(strFilename, 1, InStrRev(strFilename, "\") - 1)
        
    End Function
    
    ''' <summary>
    ''' Input reads comma-delimited fields, not whole lines, and the comparison ignores case. File
    ''' number 1 is fixed, so nothing else may hold it open during the loop.
    ''' </summary>
    Public Function Filename_findLine(ByRef strFilename As String, ByRef strText As String) As Boolean
        ' Descr : Search filename for the text.
        ' Name  : Filename_findLine()
        ' Notes : None.
        ' Date  : 5/2005
        
        Dim strLine As String
        
        strLine = ""
        
        Filename_findLine = False
        
        If File_Exists(strFilename) Then
            
            FileOpen(1, strFilename, OpenMode.Input)
            
            While Not EOF(1)
                Input(1, strLine)
                
                ' Keeps the window responsive on long files; any handler run here must not use
                ' file number 1.
                Application.DoEvents()
                
                If LCase(strLine) = LCase(strText) Then
                    Filename_findLine = True
                    FileClose(1)
                    Exit Function
                End If
                
            End While
            
            FileClose(1)
            
        End If
        
    End Function
    
    ''' <summary>
    ''' Returns line intLine, counting from 1; a value below 1 or past the last line returns "".
    ''' </summary>
    Public Function Filename_getLine(ByRef strFilename As String, ByRef intLine As Short) As String
        ' Descr : Reads through filename and returns inside the line.
        ' Name  : Filename_getLine()
        ' Notes : None.
        ' Date  : 8/2005
        
        Dim strReturn As String
        Dim intX As Short
        
        strReturn = ""
        
        If File_Exists(strFilename) Then
            
            FileOpen(1, strFilename, OpenMode.Input)
            
            For intX = 1 To intLine
                ' Past the last line the result is empty, and the file is still closed below.
                If EOF(1) Then strReturn = "" : Exit For
                strReturn = LineInput(1)
            Next intX
            
            FileClose(1)
            
            Filename_getLine = strReturn
            
        Else
            Filename_getLine = ""
        End If
        
    End Function
    
    ' Notes : Used with INI file setting/saving/updating, settings only
    Public Function INI_GetSetting(ByRef strFilename As String, ByRef strSection As String, ByRef strSetting As String, ByRef strDefault As String) As String
        ' Descr : gets the setting from the INI data file.
        ' Name  : INI_GetSetting()
        ' Notes : None.
        ' Date  : 5/2005
        
        Dim strTemp As String
        
        strTemp = Space(500)
        
        If GetPrivateProfileString(strSection, strSetting, strDefault, strTemp, Len(strTemp), strFilename) Then
            INI_GetSetting = Trim(strTemp)
        Else
            INI_GetSetting = ""
        End If
        
    End Function
    
    ' Notes : Used with INI file setting/saving/updating, settings only
    Public Sub INI_SaveSetting(ByRef strFilename As String, ByRef strSection As String, ByRef strSetting As String, ByRef strValue As String)
        ' Descr : Saves the setting to INI file.
        ' Name  : INI_SaveSetting()
        ' Notes : None.
        ' Date  : 5/2005
        
        WritePrivateProfileString(strSection, strSetting, strValue, strFilename)
        
    End Sub
    
End Module
