' Keeps a five-slot recent-files list in the RecentFilenames section of the INI file at
' strINI_Location and mirrors it onto five menu items of wndMain. Keys run from Filename1 (newest)
' to Filename5 (oldest). Save and Remove rewrite the slots and then call RecentFilenames_Open,
' which rebuilds all five captions through RecentFilenames_CreateMenu. Save and CreateMenu pass
' each non-empty value through RecentFilenames_sortFilename before comparing or showing it. Option
' Compare Text makes plain string comparisons in this module case-insensitive.
Option Compare Text

Module modRecentFilenames
    Function RecentFilenames_sortFilename(ByVal strFilename As String) As String
        Dim strNew As String

        'Set Initial String
        strNew = strFilename

        'Only change strNew as necessary

        'Removing character 0 at end of file if it is present
        If Asc(Right(strNew, 1)) = 0 Then
            ' Drops one trailing Chr(0), so "a.txt" & Chr(0) becomes "a.txt". Callers pass only
            ' non-empty strings, since Asc raises an error on the empty string that Right returns
            ' for "".
            strNew = Left(strNew, Len(strNew) - 1)
        End If

        Return strNew
    End Function

    Function RecentFilenames_isClear() As Boolean
        Dim strRecentFilename1 As String
        Dim strRecentFilename2 As String
        Dim strRecentFilename3 As String
        Dim strRecentFilename4 As String
        Dim strRecentFilename5 As String

        'Load Filenames
        strRecentFilename1 = INI_GetSetting(strINI_Location, "RecentFilenames", "Filename1", "")
        strRecentFilename2 = INI_GetSetting(strINI_Location, "RecentFilenames", "Filename2", "")
        strRecentFilename3 = INI_GetSetting(strINI_Location, "RecentFilenames", "Filename3", "")
        strRecentFilename4 = INI_GetSetting(strINI_Location, "RecentFilenames", "Filename4", "")
        strRecentFilename5 = INI_GetSetting(strINI_Location, "RecentFilenames", "Filename5", "")

        'If all files are empty, return True
        If strRecentFilename1 = "" AndAlso _
            strRecentFilename2 = "" AndAlso _
            strRecentFilename3 = "" AndAlso _
            strRecentFilename4 = "" AndAlso _
            strRecentFilename5 = "" Then

            ' True only when all five slots are empty; a single filled slot, even Filename5, gives
            ' False.
            Return True
        End If

        Return False
    End Function

    Sub RecentFilenames_Clear()

        'Clear Filenames
        INI_SaveSetting(strINI_Location, "RecentFilenames", "Filename1", "")
        ' Only the INI values are blanked here; the menu is not refreshed, so a caller must call
        ' RecentFilenames_Open to update the captions.
        INI_SaveSetting(strINI_Location, "RecentFilenames", "Filename2", "")
        INI_SaveSetting(strINI_Location, "RecentFilenames", "Filename3", "")
        INI_SaveSetting(strINI_Location, "RecentFilenames", "Filename4", "")
        INI_SaveSetting(strINI_Location, "RecentFilenames", "Filename5", "")
    End Sub

    ''' <summary>
    ''' Shifts each slot above intPosition down by one, so the list stays packed with Filename5 left
    ''' empty. Removing 2 moves 3→2, 4→3 and 5→4, then clears 5. With intPosition 5 the loop does
    ''' not run.
    ''' </summary>
    Sub RecentFilenames_Remove(ByVal intPosition As Integer)
        Dim intCount As Integer
        Dim strFilename As String

        'Remove Filename from Settings
        INI_SaveSetting(strINI_Location, "RecentFilenames", "Filename" & intPosition, "")

        'Rearrange all lower filenames
        For intCount = intPosition + 1 To 5

            'Load Setting
            strFilename = INI_GetSetting(strINI_Location, "RecentFilenames", "Filename" & intCount, "")

            'Set in Settings - Lowering Position number
            INI_SaveSetting(strINI_Location, "RecentFilenames", "Filename" & intCount - 1, strFilename)

            'Clear Setting - Old filename is elevated
            INI_SaveSetting(strINI_Location, "RecentFilenames", "Filename" & intCount, "")

        Next intCount

        'Update Menu
        RecentFilenames_Open()
    End Sub

    ''' <summary>
    ''' Puts a new name in slot 1 and pushes the others down one place, dropping the old slot 5. A
    ''' name already in any slot returns early, leaving the order and the menu unchanged.
    ''' </summary>
    Sub RecentFilenames_Save(ByRef strFilename As String)
        Dim strRecentFilename1 As String '<--We do not want to change the actual filename in Recent Filename Selections
        Dim strRecentFilename2 As String
        Dim strRecentFilename3 As String
        Dim strRecentFilename4 As String
        Dim strRecentFilename5 As String

        'Load Filenames
        strRecentFilename1 = INI_GetSetting(strINI_Location, "RecentFilenames", "Filename1", "")
        strRecentFilename2 = INI_GetSetting(strINI_Location, "RecentFilenames", "Filename2", "")
        strRecentFilename3 = INI_GetSetting(strINI_Location, "RecentFilenames", "Filename3", "")
        strRecentFilename4 = INI_GetSetting(strINI_Location, "RecentFilenames", "Filename4", "")
        strRecentFilename5 = INI_GetSetting(strINI_Location, "RecentFilenames", "Filename5", "")

        'Sort Filenames
        If strRecentFilename1 <> "" Then strRecentFilename1 = RecentFilenames_sortFilename(strRecentFilename1)
        If strRecentFilename2 <> "" Then strRecentFilename2 = RecentFilenames_sortFilename(strRecentFilename2)
        If strRecentFilename3 <> "" Then strRecentFilename3 = RecentFilenames_sortFilename(strRecentFilename3)
        If strRecentFilename4 <> "" Then strRecentFilename4 = RecentFilenames_sortFilename(strRecentFilename4)
        If strRecentFilename5 <> "" Then strRecentFilename5 = RecentFilenames_sortFilename(strRecentFilename5)

        'Check if Filename is in List

        If LCase(strFilename) = LCase(strRecentFilename1) Then Exit Sub '<-No need to move this to top
        If LCase(strFilename) = LCase(strRecentFilename2) Then Exit Sub
        If LCase(strFilename) = LCase(strRecentFilename3) Then Exit Sub
        If LCase(strFilename) = LCase(strRecentFilename4) Then Exit Sub
        If LCase(strFilename) = LCase(strRecentFilename5) Then Exit Sub

        'Save Filenames
        INI_SaveSetting(strINI_Location, "RecentFilenames", "Filename1", strFilename)
        INI_SaveSetting(strINI_Location, "RecentFilenames", "Filename2", strRecentFilename1)
        INI_SaveSetting(strINI_Location, "RecentFilenames", "Filename3", strRecentFilename2)
        INI_SaveSetting(strINI_Location, "RecentFilenames", "Filename4", strRecentFilename3)
        INI_SaveSetting(strINI_Location, "RecentFilenames", "Filename5", strRecentFilename4)

        'Update Menu
        RecentFilenames_Open()
    End Sub

    ''' <summary>
    ''' Refreshes every caption from the INI file and must follow any change to the slots; it is
    ''' tied to the five menu item names on wndMain.
    ''' </summary>
    Sub RecentFilenames_Open() '<--Get Menu caption and name

        ' Names specific to wndMain - Update if form name changes
        Call RecentFilenames_CreateMenu(wndMain.mnuRecentFilename1, 1)
        Call RecentFilenames_CreateMenu(wndMain.mnuRecentFilename2, 2)
        Call RecentFilenames_CreateMenu(wndMain.mnuRecentFilename3, 3)
        Call RecentFilenames_CreateMenu(wndMain.mnuRecentFilename4, 4)
        Call RecentFilenames_CreateMenu(wndMain.mnuRecentFilename5, 5)

    End Sub

    Private Sub RecentFilenames_CreateMenu(ByVal MenuName As System.Windows.Forms.ToolStripMenuItem, ByVal intNum As Integer)
        Dim strFilename As String

        'Get Filename
        strFilename = INI_GetSetting(strINI_Location, "RecentFilenames", "Filename" & intNum, "")

        'Sort FileName
        If strFilename <> "" Then strFilename = RecentFilenames_sortFilename(strFilename)

        'Verify that we have a filename
        If strFilename <> "" Then
            ' The leading "&" makes the slot digit the menu access key, giving a caption such as
            ' "&2.  " followed by the shortened path.
            MenuName.Text = "&" & intNum & ".  " & File_ShortPath(strFilename)
            MenuName.Enabled = True
        Else
            MenuName.Text = "&" & intNum & ".  <Empty>"
            ' Empty slots stay visible but disabled, so a click can never open an empty filename.
            MenuName.Enabled = False
        End If

    End Sub

End Module
