' Runs one note window: a rich-text body under a coloured title bar, whose colour scheme, flash
' colours, transparency, position, title and time settings are held in the checked state of its
' menu items and a few fields. Opening a document loads the text, then replays the saved choices
' from a settings file beside it by calling the same menu handlers the menus use, and saving
' writes those checked states back under the same sections and keys. bAllowChanging is cleared
' around these replays so wndDocumentChanged leaves bHasChanged alone, and bHasChanged is cleared
' once loading ends. Each note is tied to one row of the main window's list through strNewID,
' which opening, new and Save As rename with wndUpdateList before the field itself is updated.
' wndUpdate mirrors the formatting of the current selection into the edit panel and the format
' menu.
Option Compare Text
Option Strict On
Partial Public Class FrmNote
    Inherits System.Windows.Forms.Form

#Region "Form Variables"
    Friend WithEvents cmMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItem20 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem23 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem14 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem15 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem18 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem16 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem24 As System.Windows.Forms.ToolStripSeparator
#End Region

#Region "Code Variables"
    ''' <summary>
    ''' Stream type used both to load and to save the body, so a file is written back in the form it
    ''' was read; wndNewDocument resets it to rich text.
    ''' </summary>
    Private oOpenType As RichTextBoxStreamType = RichTextBoxStreamType.RichText
    ''' <summary>
    ''' Read from the ShowTime section's EnableFlashing key and saved back there; it is not what
    ''' starts tmrFlashing on open, which is the separate Flash Enabled key.
    ''' </summary>
    Public bEnableFlashing As Boolean = False
    Public bIsFlashing As Boolean = False
    Private bAllowMoving As Boolean = True
    Private bAllowSizing As Boolean = True
    Private bCloseWindowComplete As Boolean = False
    Private bLocked As Boolean = False
    Private bSizeFocused As Boolean = False
    Private bFontFocused As Boolean = False
    Private bWinshade As Boolean = False
    Private bFlashColour As Boolean = True
    ''' <summary>
    ''' Gate for wndDocumentChanged: False while a load or reset replays menu clicks, so those
    ''' programmatic changes do not count as user edits.
    ''' </summary>
    Private bAllowChanging As Boolean = True
    ''' <summary>
    ''' Set only through wndDocumentChanged while bAllowChanging is True; open, new and a real save
    ''' or Save As clear it, while a copy leaves it as it was.
    ''' </summary>
    Private bHasChanged As Boolean = False
    ''' <summary>
    ''' An empty title means the window shows a generated caption instead, such as "Note - [id]" for
    ''' a note opened from a file.
    ''' </summary>
    Private strTitle As String = "" ' the title of this note

    ''' <summary>
    ''' Kept as raw strings, read and written unchanged; saving appends "" so a field that is still
    ''' Nothing is written as an empty value.
    ''' </summary>
    Public strHours As String
    Public strMinutes As String
    Private bIsMoving As Boolean = False
    Private bSizing As Boolean = False
#End Region

    ''' <summary>
    ''' InitializeComponent builds the controls and menus that every other method here reads and
    ''' writes, so it must run before any of them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' components is the designer's container; it is disposed only on an explicit Dispose, not
    ''' during finalisation.
    ''' </summary>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

#Region "Windows Sub/Funcs"
    Private intX As Integer
    Private intY As Integer
    ''' <summary>
    ''' The full height a shaded note unrolls to; wndSaveDocument saves this instead of the shaded
    ''' height while bWinshade is set.
    ''' </summary>
    Private intOldHeight As Integer
    Private intPrint As Integer
    ''' <summary>
    ''' Text of this note's row in the main window's list; wndUpdateList finds the row by this
    ''' value, so it must change only after the row has been renamed.
    ''' </summary>
    Private strNewID As String = ""
    ''' <summary>
    ''' ID the note falls back to when it is reset to a new document; wndNewDocument renames the row
    ''' back to it.
    ''' </summary>
    Private strOldID As String = ""
    ''' <summary>
    ''' Path the note is saved to; empty after wndNewDocument, which means the note has no file yet.
    ''' </summary>
    Private strOpenedFilename As String = ""
    Public oTitleColour As System.Drawing.Color
    Public oCenterColour As System.Drawing.Color
    ''' <summary>
    ''' Colours the note takes while flashing; the FlashColours keys and wndNewDocument use the same
    ''' pair of ARGB defaults, -3318692 and -40121.
    ''' </summary>
    Public oFlashTitleColour As System.Drawing.Color
    Public oFlashCenterColour As System.Drawing.Color

    ''' <summary>
    ''' The locals bEnableFlashing, strTitle and strNewID shadow fields of the same names, so the
    ''' fields are reached only through Me.; the local bEnableFlashing comes from the Flash section
    ''' and decides whether tmrFlashing starts.
    ''' </summary>
    Public Sub wndOpenDocument(ByVal strFilename As String)

        Dim bEnableFlashing As Boolean = False
        Dim bShowTime As Boolean = False
        Dim strTitle As String
        Dim strMsg As String
        Dim strINIPath As String
        Dim strNewID As String

        ' A missing file is reported and nothing on the note changes.
        If File_Exists(strFilename) = False Then
            strMsg = "It has been detected the filename you are trying to open does not exist." & vbNewLine & vbNewLine
            strMsg += "Please check the filename entered/selected before continuing." & vbNewLine
            MsgBox(strMsg, MsgBoxStyle.Exclamation, "Filename Not Found")
            Exit Sub
        End If

        Try

            ' Cleared before the menu handlers are replayed below; if loading throws, the Catch
            ' block does not set it back.
            bAllowChanging = False

            'Open file
            Me.rtxtText.LoadFile(strFilename, oOpenType)
            ' The text is loaded before the settings are read, so if LoadFile throws, the title,
            ' ID and list row are left as they were.
            strINIPath = wndSettingsPath(strFilename)

            If File_Exists(strINIPath) = True Then

                ' load the title
                strTitle = INI_GetSetting(strINIPath, "Main", "Title", "")
                Me.strTitle = strTitle
                ' With no saved value the note is centred: for a working area 1000 high and a note
                ' 248 high the value is 1000/2 - 124 = 376, passed as a string and converted back
                ' with CInt.
                Me.Top = CInt(INI_GetSetting(strINIPath, "Position", "Top", CStr(My.Computer.Screen.WorkingArea.Height / 2 - Me.Height / 2)))
                Me.Left = CInt(INI_GetSetting(strINIPath, "Position", "Left", CStr(My.Computer.Screen.WorkingArea.Width / 2 - Me.Width / 2)))
                Me.Height = CInt(INI_GetSetting(strINIPath, "Position", "Height", "248"))
                Me.Width = CInt(INI_GetSetting(strINIPath, "Position", "Width", "264"))
                ' Runs after all four values are set, so the saved position and size are checked
                ' together.
                windows_CorrectPosition(Me)

                ' load the style
                If CBool(INI_GetSetting(strINIPath, "Style", "Yellow", "1")) = True Then mnuYellow_Click(Nothing, New EventArgs)
                If CBool(INI_GetSetting(strINIPath, "Style", "Red", "0")) = True Then mnuRed_Click(Nothing, New EventArgs)
                If CBool(INI_GetSetting(strINIPath, "Style", "Blue", "0")) = True Then mnuBlue_Click(Nothing, New EventArgs)
                If CBool(INI_GetSetting(strINIPath, "Style", "Green", "0")) = True Then mnuGreen_Click(Nothing, New EventArgs)
                If CBool(INI_GetSetting(strINIPath, "Style", "Grey", "0")) = True Then mnuGrey_Click(Nothing, New EventArgs)
                If CBool(INI_GetSetting(strINIPath, "Style", "Purple", "0")) = True Then mnuPurple_Click(Nothing, New EventArgs)
                ' Custom has no click handler call here: wndSelectStyle only checks mnuCustom, and
                ' the saved colours are applied by the block below.
                If CBool(INI_GetSetting(strINIPath, "Style", "Custom", "0")) = True Then wndSelectStyle(mnuCustom)

                ' if the note is set to custom colours, change the colours to what has been saved
                If mnuCustom.Checked = True Then
                    ' The colours go onto the panels first, then wndSortWindowColours copies them
                    ' into oTitleColour and oCenterColour and paints the text box.
                    Me.pTitle.BackColor = System.Drawing.Color.FromArgb(CInt(INI_GetSetting(strINIPath, "Colours", "TitleColour", "-989556")))
                    Me.pCentre.BackColor = System.Drawing.Color.FromArgb(CInt(INI_GetSetting(strINIPath, "Colours", "BodyColour", "-1331")))
                    wndSortWindowColours()
                End If

                ' load the flash style
                If CBool(INI_GetSetting(strINIPath, "Flash", "Yellow", "0")) = True Then mnuFlashYellow_Click(Nothing, New EventArgs)
                If CBool(INI_GetSetting(strINIPath, "Flash", "Red", "1")) = True Then mnuFlashRed_Click(Nothing, New EventArgs)
                If CBool(INI_GetSetting(strINIPath, "Flash", "Blue", "0")) = True Then mnuFlashBlue_Click(Nothing, New EventArgs)
                If CBool(INI_GetSetting(strINIPath, "Flash", "Green", "0")) = True Then mnuFlashGreen_Click(Nothing, New EventArgs)
                If CBool(INI_GetSetting(strINIPath, "Flash", "Grey", "0")) = True Then mnuFlashGrey_Click(Nothing, New EventArgs)
                If CBool(INI_GetSetting(strINIPath, "Flash", "Purple", "0")) = True Then mnuFlashPurple_Click(Nothing, New EventArgs)
                If CBool(INI_GetSetting(strINIPath, "Flash", "Custom", "0")) = True Then wndSelectFlashing(mnuFlashCustom)

                ' if the note is flashing in custom colours, change the colours to what has been saved
                If mnuFlashCustom.Checked = True Then
                    ' Only stored, not painted: these colours are used when the note flashes.
                    Me.oFlashTitleColour = System.Drawing.Color.FromArgb(CInt(INI_GetSetting(strINIPath, "FlashColours", "TitleColour", "-3318692")))
                    Me.oFlashCenterColour = System.Drawing.Color.FromArgb(CInt(INI_GetSetting(strINIPath, "FlashColours", "BodyColour", "-40121")))
                End If

                bEnableFlashing = CBool(INI_GetSetting(strINIPath, "Flash", "Enabled", "0"))
                Me.strHours = INI_GetSetting(strINIPath, "ShowTime", "Hours", "")
                Me.strMinutes = INI_GetSetting(strINIPath, "ShowTime", "Minutes", "")
                Me.bEnableFlashing = CBool(INI_GetSetting(strINIPath, "ShowTime", "EnableFlashing", "0"))
                bShowTime = CBool(INI_GetSetting(strINIPath, "ShowTime", "Enabled", "0"))

                ' Each percentage key replays the matching handler; for example "70%" leads to
                ' mnuT70_Click.
                If CBool(INI_GetSetting(strINIPath, "Transparency", "10%", "0")) = True Then mnuT10_Click(Nothing, New EventArgs)
                If CBool(INI_GetSetting(strINIPath, "Transparency", "20%", "0")) = True Then mnuT20_Click(Nothing, New EventArgs)
                If CBool(INI_GetSetting(strINIPath, "Transparency", "30%", "0")) = True Then mnuT30_Click(Nothing, New EventArgs)
                If CBool(INI_GetSetting(strINIPath, "Transparency", "40%", "0")) = True Then mnuT40_Click(Nothing, New EventArgs)
                If CBool(INI_GetSetting(strINIPath, "Transparency", "50%", "0")) = True Then mnuT50_Click(Nothing, New EventArgs)
                If CBool(INI_GetSetting(strINIPath, "Transparency", "60%", "0")) = True Then mnuT60_Click(Nothing, New EventArgs)
                If CBool(INI_GetSetting(strINIPath, "Transparency", "70%", "0")) = True Then mnuT70_Click(Nothing, New EventArgs)
                If CBool(INI_GetSetting(strINIPath, "Transparency", "80%", "0")) = True Then mnuT80_Click(Nothing, New EventArgs)
                If CBool(INI_GetSetting(strINIPath, "Transparency", "90%", "0")) = True Then mnuT90_Click(Nothing, New EventArgs)
                If CBool(INI_GetSetting(strINIPath, "Transparency", "100%", "1")) = True Then mnuT100_Click(Nothing, New EventArgs)

            Else
                ' With no settings file, the note keeps whatever look it already has, and only the
                ' title is reset so the generated caption is shown.
                strTitle = ""
                Me.strTitle = strTitle
            End If

            bHasChanged = False
            strOpenedFilename = strFilename
            ' The new ID is worked out before the row rename because wndUpdateList needs both the
            ' old value, still in the field, and the new one.
            strNewID = File_ShortPath(strFilename)

            wndSetupMinSize()
            wndUpdateList(Me.strNewID, strNewID)
            Me.strNewID = strNewID

            RecentFilenames_Save(strFilename)

            'Start flashing if required
            If bEnableFlashing = True Then
                Me.mnuEnableFlashing.Checked = True
                Me.tmrFlashing.Enabled = True
            End If

            'Start Showing time
            If bShowTime = True Then
                Me.mnuEnableShowTime.Checked = True
                Me.tmrShowTime.Enabled = True
            End If

            ' With Option Compare Text this also treats a title made only of an empty string, in
            ' any case setting, as no title; the generated caption embeds the ID.
            If strTitle = "" Then
                Me.lblTitle.Text = "Note - [" & strNewID & "]"
                Me.Text = Me.lblTitle.Text
            Else
                Me.lblTitle.Text = strTitle
                Me.Text = strTitle
            End If

            bAllowChanging = True

        Catch ex As Exception
            strMsg = "There was an error while trying to open the file." & vbNewLine & vbNewLine
            strMsg += "This function will not continue." & vbNewLine
            MsgBox(strMsg, MsgBoxStyle.Exclamation, "Error Opening File")
        End Try

    End Sub
    ''' <summary>
    ''' Resets the note to an empty, unsaved document styled from the program-wide defaults in
    ''' strINI_Location rather than from any note's settings file.
    ''' </summary>
    Public Sub wndNewDocument(Optional ByVal bCentreWindow As Boolean = False, Optional ByVal bResizeWindow As Boolean = False)

        bAllowChanging = False

        ' The text is cleared first, so the formatting set next applies to what is typed into the
        ' empty box.
        Me.rtxtText.Clear()
        Me.strTitle = ""
        Me.rtxtText.SelectionAlignment = HorizontalAlignment.Left
        SelBold(Me.rtxtText) = False
        SelItalic(Me.rtxtText) = False
        SelUnderline(Me.rtxtText) = False
        SelStrikeout(Me.rtxtText) = False
        SelSize(Me.rtxtText) = 8
        SelFont(Me.rtxtText) = "Tahoma"

        ' Unlike an opened note, there is no Custom style or custom flash colour here; only the
        ' six named schemes and the ten transparency steps are read.
        If CBool(INI_GetSetting(strINI_Location, "Notes", "StyleYellow", "1")) = True Then mnuYellow_Click(Nothing, New EventArgs)
        If CBool(INI_GetSetting(strINI_Location, "Notes", "StyleRed", "0")) = True Then mnuRed_Click(Nothing, New EventArgs)
        If CBool(INI_GetSetting(strINI_Location, "Notes", "StyleBlue", "0")) = True Then mnuBlue_Click(Nothing, New EventArgs)
        If CBool(INI_GetSetting(strINI_Location, "Notes", "StyleGreen", "0")) = True Then mnuGreen_Click(Nothing, New EventArgs)
        If CBool(INI_GetSetting(strINI_Location, "Notes", "StyleGrey", "0")) = True Then mnuGrey_Click(Nothing, New EventArgs)
        If CBool(INI_GetSetting(strINI_Location, "Notes", "StylePurple", "0")) = True Then mnuPurple_Click(Nothing, New EventArgs)

        If CBool(INI_GetSetting(strINI_Location, "Notes", "FlashYellow", "0")) = True Then mnuFlashYellow_Click(Nothing, New EventArgs)
        If CBool(INI_GetSetting(strINI_Location, "Notes", "FlashRed", "1")) = True Then mnuFlashRed_Click(Nothing, New EventArgs)
        If CBool(INI_GetSetting(strINI_Location, "Notes", "FlashBlue", "0")) = True Then mnuFlashBlue_Click(Nothing, New EventArgs)
        If CBool(INI_GetSetting(strINI_Location, "Notes", "FlashGreen", "0")) = True Then mnuFlashGreen_Click(Nothing, New EventArgs)
        If CBool(INI_GetSetting(strINI_Location, "Notes", "FlashGrey", "0")) = True Then mnuFlashGrey_Click(Nothing, New EventArgs)
        If CBool(INI_GetSetting(strINI_Location, "Notes", "FlashPurple", "0")) = True Then mnuFlashPurple_Click(Nothing, New EventArgs)

        If CBool(INI_GetSetting(strINI_Location, "Notes", "Transparency10", "0")) = True Then mnuT10_Click(Nothing, New EventArgs)
        If CBool(INI_GetSetting(strINI_Location, "Notes", "Transparency20", "0")) = True Then mnuT20_Click(Nothing, New EventArgs)
        If CBool(INI_GetSetting(strINI_Location, "Notes", "Transparency30", "0")) = True Then mnuT30_Click(Nothing, New EventArgs)
        If CBool(INI_GetSetting(strINI_Location, "Notes", "Transparency40", "0")) = True Then mnuT40_Click(Nothing, New EventArgs)
        If CBool(INI_GetSetting(strINI_Location, "Notes", "Transparency50", "0")) = True Then mnuT50_Click(Nothing, New EventArgs)
        If CBool(INI_GetSetting(strINI_Location, "Notes", "Transparency60", "0")) = True Then mnuT60_Click(Nothing, New EventArgs)
        If CBool(INI_GetSetting(strINI_Location, "Notes", "Transparency70", "0")) = True Then mnuT70_Click(Nothing, New EventArgs)
        If CBool(INI_GetSetting(strINI_Location, "Notes", "Transparency80", "0")) = True Then mnuT80_Click(Nothing, New EventArgs)
        If CBool(INI_GetSetting(strINI_Location, "Notes", "Transparency90", "0")) = True Then mnuT90_Click(Nothing, New EventArgs)
        If CBool(INI_GetSetting(strINI_Location, "Notes", "Transparency100", "1")) = True Then mnuT100_Click(Nothing, New EventArgs)

        ' Read back from the panels after the style handlers have run, so these are whatever
        ' colours the chosen scheme painted.
        Me.oTitleColour = Me.pTitle.BackColor
        Me.oCenterColour = Me.pCentre.BackColor
        Me.oFlashTitleColour = System.Drawing.Color.FromArgb(-3318692)
        Me.oFlashCenterColour = System.Drawing.Color.FromArgb(-40121)

        ' Clearing the undo stack after the reset stops the user from undoing back into the
        ' earlier document.
        Me.rtxtText.ClearUndo()
        Me.bHasChanged = False
        Me.strOpenedFilename = ""
        ' Renames the row back from the current ID to strOldID before the field is changed, for
        ' the same reason as in wndOpenDocument.
        wndUpdateList(Me.strNewID, Me.strOldID)
        Me.strNewID = Me.strOldID
        ' Gives a caption such as "Note 3:  " followed by the day, the suffix from
        ' string_DayExtension, the full month name (MonthName with False) and the year.
        Me.lblTitle.Text = "Note " & Me.strNewID & ":  " & CStr(Date.Now.Day) & string_DayExtension() & " " & MonthName(Date.Now.Month, False) & " " & CStr(Date.Now.Year)
        Me.Text = Me.lblTitle.Text
        oOpenType = RichTextBoxStreamType.RichText
        wndSetupMinSize()

        ' to centre or not?
        If bCentreWindow = True Then
            ' CInt rounds halves to even: a working area 1023 wide and a note 264 wide gives 511.5
            ' - 132 = 379.5, stored as 380.
            With Me
                .Left = CInt((My.Computer.Screen.WorkingArea.Width / 2) - (.Width / 2))
                .Top = CInt((My.Computer.Screen.WorkingArea.Height / 2) - (.Height / 2))
            End With
        End If

        ' to resize or not
        If bResizeWindow = True Then
            ' Runs after centring, so centring used the size the window had before this resize;
            ' 248 by 264 matches the size wndOpenDocument falls back to.
            With Me
                .Height = 248
                .Width = 264
            End With
        End If

        bAllowChanging = True

    End Sub

    ''' <summary>
    ''' Marks the note changed, unless a load is in progress.
    ''' </summary>
    Public Sub wndDocumentChanged()
        If bAllowChanging = True Then bHasChanged = True
    End Sub

    ''' <summary>
    ''' Checks mnuItem alone in the colour scheme menu.
    ''' </summary>
    Public Sub wndSelectStyle(ByVal mnuItem As ToolStripMenuItem)
        ' Unchecks every other item in the group, so exactly one scheme is checked when mnuItem is
        ' one of the seven, and none is if it is not.
        For Each mnuStyle As ToolStripMenuItem In New ToolStripMenuItem() {mnuYellow, mnuRed, mnuBlue, mnuGreen, mnuGrey, mnuPurple, mnuCustom}
            mnuStyle.Checked = (mnuStyle Is mnuItem)
        Next
        wndDocumentChanged()
    End Sub

    ''' <summary>
    ''' Checks mnuItem alone in the flashing scheme menu.
    ''' </summary>
    Public Sub wndSelectFlashing(ByVal mnuItem As ToolStripMenuItem)
        For Each mnuFlash As ToolStripMenuItem In New ToolStripMenuItem() {mnuFlashYellow, mnuFlashRed, mnuFlashBlue, mnuFlashGreen, mnuFlashGrey, mnuFlashPurple, mnuFlashCustom}
            mnuFlash.Checked = (mnuFlash Is mnuItem)
        Next
        wndDocumentChanged()
    End Sub

    ''' <summary>
    ''' Checks only mnuItem in the transparency group and sets Opacity from intPercent, for example
    ''' 40 to 0.4; the caller supplies both, so they must agree.
    ''' </summary>
    Private Sub wndSetTransparency(ByVal mnuItem As ToolStripMenuItem, ByVal intPercent As Integer)
        For Each mnuTransparent As ToolStripMenuItem In New ToolStripMenuItem() {mnuT10, mnuT20, mnuT30, mnuT40, mnuT50, mnuT60, mnuT70, mnuT80, mnuT90, mnuT100}
            mnuTransparent.Checked = (mnuTransparent Is mnuItem)
        Next
        Me.Opacity = intPercent / 100
        wndDocumentChanged()
    End Sub

    ''' <summary>
    ''' Paints the title bar and the body. Flashing passes its own pair, so oTitleColour and
    ''' oCenterColour are left alone here.
    ''' </summary>
    Public Sub wndSetStyle(ByVal oTitle As System.Drawing.Color, ByVal oBody As System.Drawing.Color)
        Me.pTitle.BackColor = oTitle
        Me.pCentre.BackColor = oBody
        Me.rtxtText.BackColor = oBody
    End Sub

    ''' <summary>
    ''' Brings the rest of the note, and the colours flashing returns to, in line with the custom
    ''' colours put on pTitle and pCentre.
    ''' </summary>
    Private Sub wndSortWindowColours()
        ' Reads the custom colours from the panels into the fields that flashing returns to, then
        ' repaints through wndSetStyle so the text box matches the body panel.
        Me.oTitleColour = Me.pTitle.BackColor
        Me.oCenterColour = Me.pCentre.BackColor
        wndSetStyle(Me.oTitleColour, Me.oCenterColour)
    End Sub

    ''' <summary>
    ''' The title and its buttons, and the edit panel when shown, always fit. None while shaded.
    ''' </summary>
    Private Sub wndSetupMinSize()
        ' Width is the title label's left edge plus 64 pixels of title, the three buttons and 16
        ' pixels of margin; with the label at 4 and three 16-pixel buttons that is 4 + 64 + 48 +
        ' 16 = 132.
        Dim oSize As New Size

        ' While shaded the minimum is left as it is, so the rolled-up height is not pushed back
        ' up.
        If bWinshade = True Then Exit Sub

        oSize.Width = lblTitle.Left + 64 + picLock.Width + picMinimize.Width + picClose.Width + 16
        oSize.Height = pTitle.Height + picSize.Height + 8
        ' The bottom panel adds its height only when visible, so this must run again whenever that
        ' panel is shown or hidden.
        If pBottom.Visible = True Then oSize.Height += pBottom.Height
        Me.MinimumSize = oSize
    End Sub

    Private Sub wndRemoveMinSize()
        ' A zero-by-zero MinimumSize places no lower limit on the form's size.
        Me.MinimumSize = New Size(0, 0)
    End Sub

    ''' <summary>
    ''' The note's settings file sits beside the document: "note.sdoc" keeps "note.sdoc.ini".
    ''' </summary>
    Private Function wndSettingsPath(ByVal strFilename As String) As String
        Return strFilename & ".ini"
    End Function

    ''' <summary>
    ''' Saves the text and the settings file read back by wndOpenDocument. Save As (bSave False)
    ''' makes the new file the note's own; a copy (bCopy True) leaves the note on its file and
    ''' still changed.
    ''' </summary>
    Private Sub wndSaveDocument(ByVal strFilename As String, ByVal bSave As Boolean, ByVal bCopy As Boolean)
        Dim strINIPath As String = wndSettingsPath(strFilename)
        Dim strNewID As String

        ' Writes the body with oOpenType, the same stream type it was opened with.
        Me.rtxtText.SaveFile(strFilename, oOpenType)

        INI_SaveSetting(strINIPath, "Main", "Title", strTitle)

        ' A shaded note keeps the height it will unroll to.
        INI_SaveSetting(strINIPath, "Position", "Top", CStr(Me.Top))
        INI_SaveSetting(strINIPath, "Position", "Left", CStr(Me.Left))
        INI_SaveSetting(strINIPath, "Position", "Height", CStr(If(bWinshade, intOldHeight, Me.Height)))
        INI_SaveSetting(strINIPath, "Position", "Width", CStr(Me.Width))

        ' Each key is written as "1" or "0" so it reads back through CBool in wndOpenDocument,
        ' which replays only the keys set to "1".
        INI_SaveSetting(strINIPath, "Style", "Yellow", If(mnuYellow.Checked, "1", "0"))
        INI_SaveSetting(strINIPath, "Style", "Red", If(mnuRed.Checked, "1", "0"))
        INI_SaveSetting(strINIPath, "Style", "Blue", If(mnuBlue.Checked, "1", "0"))
        INI_SaveSetting(strINIPath, "Style", "Green", If(mnuGreen.Checked, "1", "0"))
        INI_SaveSetting(strINIPath, "Style", "Grey", If(mnuGrey.Checked, "1", "0"))
        INI_SaveSetting(strINIPath, "Style", "Purple", If(mnuPurple.Checked, "1", "0"))
        INI_SaveSetting(strINIPath, "Style", "Custom", If(mnuCustom.Checked, "1", "0"))
        ' Written whatever the scheme, but wndOpenDocument reads these only when Custom is
        ' checked.
        INI_SaveSetting(strINIPath, "Colours", "TitleColour", CStr(Me.oTitleColour.ToArgb))
        INI_SaveSetting(strINIPath, "Colours", "BodyColour", CStr(Me.oCenterColour.ToArgb))

        INI_SaveSetting(strINIPath, "Flash", "Yellow", If(mnuFlashYellow.Checked, "1", "0"))
        INI_SaveSetting(strINIPath, "Flash", "Red", If(mnuFlashRed.Checked, "1", "0"))
        INI_SaveSetting(strINIPath, "Flash", "Blue", If(mnuFlashBlue.Checked, "1", "0"))
        INI_SaveSetting(strINIPath, "Flash", "Green", If(mnuFlashGreen.Checked, "1", "0"))
        INI_SaveSetting(strINIPath, "Flash", "Grey", If(mnuFlashGrey.Checked, "1", "0"))
        INI_SaveSetting(strINIPath, "Flash", "Purple", If(mnuFlashPurple.Checked, "1", "0"))
        INI_SaveSetting(strINIPath, "Flash", "Custom", If(mnuFlashCustom.Checked, "1", "0"))
        INI_SaveSetting(strINIPath, "Flash", "Enabled", If(mnuEnableFlashing.Checked, "1", "0"))
        INI_SaveSetting(strINIPath, "FlashColours", "TitleColour", CStr(Me.oFlashTitleColour.ToArgb))
        INI_SaveSetting(strINIPath, "FlashColours", "BodyColour", CStr(Me.oFlashCenterColour.ToArgb))

        INI_SaveSetting(strINIPath, "ShowTime", "Hours", Me.strHours & "")
        INI_SaveSetting(strINIPath, "ShowTime", "Minutes", Me.strMinutes & "")
        INI_SaveSetting(strINIPath, "ShowTime", "EnableFlashing", If(Me.bEnableFlashing, "1", "0"))
        INI_SaveSetting(strINIPath, "ShowTime", "Enabled", If(mnuEnableShowTime.Checked, "1", "0"))

        INI_SaveSetting(strINIPath, "Transparency", "10%", If(mnuT10.Checked, "1", "0"))
        INI_SaveSetting(strINIPath, "Transparency", "20%", If(mnuT20.Checked, "1", "0"))
        INI_SaveSetting(strINIPath, "Transparency", "30%", If(mnuT30.Checked, "1", "0"))
        INI_SaveSetting(strINIPath, "Transparency", "40%", If(mnuT40.Checked, "1", "0"))
        INI_SaveSetting(strINIPath, "Transparency", "50%", If(mnuT50.Checked, "1", "0"))
        INI_SaveSetting(strINIPath, "Transparency", "60%", If(mnuT60.Checked, "1", "0"))
        INI_SaveSetting(strINIPath, "Transparency", "70%", If(mnuT70.Checked, "1", "0"))
        INI_SaveSetting(strINIPath, "Transparency", "80%", If(mnuT80.Checked, "1", "0"))
        INI_SaveSetting(strINIPath, "Transparency", "90%", If(mnuT90.Checked, "1", "0"))
        INI_SaveSetting(strINIPath, "Transparency", "100%", If(mnuT100.Checked, "1", "0"))

        ' A copy stops here: the note keeps its own file, ID and list row, and bHasChanged is not
        ' cleared.
        If bCopy = True Then Exit Sub

        If bSave = False Then
            ' The new file becomes the note's own, as when it is opened.
            strOpenedFilename = strFilename
            strNewID = File_ShortPath(strFilename)
            wndUpdateList(Me.strNewID, strNewID)
            Me.strNewID = strNewID
            RecentFilenames_Save(strFilename)
            ' A title the user has set is kept; only the generated caption is rebuilt with the new
            ' ID.
            If strTitle = "" Then
                Me.lblTitle.Text = "Note - [" & strNewID & "]"
                Me.Text = Me.lblTitle.Text
            End If
        End If

        bHasChanged = False

        ' Controlled by the program-wide ClearUndoRedoStack setting; with "1" a save also ends the
        ' user's undo history.
        If CBool(INI_GetSetting(strINI_Location, "Notes", "ClearUndoRedoStack", "0")) = True Then Me.rtxtText.ClearUndo()
    End Sub

    ''' <summary>
    ''' Renames this note's row in the main list.
    ''' </summary>
    Private Sub wndUpdateList(ByVal strOldID As String, ByVal strNewID As String)
        ' Only the first matching row is renamed, and under Option Compare Text the match ignores
        ' case; if no row matches, the list is left unchanged.
        For Each lvItem As ListViewItem In wndMain.lstvNotes.Items
            If lvItem.Text = strOldID Then
                lvItem.Text = strNewID
                Exit For
            End If
        Next
    End Sub

    Private Sub wndRemoveFromList(ByVal strID As String)
        For Each lvItem As ListViewItem In wndMain.lstvNotes.Items
            If lvItem.Text = strID Then
                ' Exit For right after Remove stops the loop from going on over a collection that
                ' has just changed.
                lvItem.Remove()
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' Shows the note and marks its row "Shown"; mnuHide_Click is the opposite.
    ''' </summary>
    Private Sub wndShowWindow()
        For Each lvItem As ListViewItem In wndMain.lstvNotes.Items
            ' SubItems(1) is the row's second column; unlike the rename, every row with this ID is
            ' marked, not only the first.
            If lvItem.Text = strNewID Then lvItem.SubItems(1).Text = "Shown"
        Next
        Me.Show()
    End Sub

    ''' <summary>
    ''' Keeps the edit panel and the format menu in step with the selection. The font and size
    ''' boxes are left alone while the user is in them.
    ''' </summary>
    Private Sub wndUpdate()
        ' Mono's RichTextBox can throw from its selection getters, for example with the caret on a
        ' wrapped line of the first paragraph; the panel then keeps what it shows until a later tick.
        Try
            ' A selection over several fonts has no single font to show.
            If Me.rtxtText.SelectionFont Is Nothing Then Exit Sub

            ' Strikeout has no panel checkbox, so it is mirrored only into the menu.
            cbBold.Checked = SelBold(rtxtText)
            cbItalic.Checked = SelItalic(rtxtText)
            cbUnderline.Checked = SelUnderline(rtxtText)
            mnuBold.Checked = cbBold.Checked
            mnuItalic.Checked = cbItalic.Checked
            mnuUnderline.Checked = cbUnderline.Checked
            mnuStrikeout.Checked = SelStrikeout(rtxtText)
            mnuAlignLeft.Checked = (rtxtText.SelectionAlignment = HorizontalAlignment.Left)
            mnuAlignCenter.Checked = (rtxtText.SelectionAlignment = HorizontalAlignment.Center)
            mnuAlignRight.Checked = (rtxtText.SelectionAlignment = HorizontalAlignment.Right)

            ' The box is written only when its text differs from the selection and the user is not
            ' typing in it, so an edit in progress is not overwritten.
            If bFontFocused = False AndAlso cbFont.Text <> SelFont(rtxtText) Then cbFont.Text = SelFont(rtxtText)
            If bSizeFocused = False AndAlso cbSize.Text <> CStr(SelSize(rtxtText)) Then cbSize.Text = CStr(SelSize(rtxtText))
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Inserts the picture at the caret as a PNG picture in rich text.
    ''' </summary>
    Private Sub wndAddImage(ByVal strFilename As String)
        ' The picture is re-encoded as PNG into memory, and its bytes follow the header as hex
        ' text, two digits per byte.
        Dim oStream As New System.IO.MemoryStream
        Dim strRtf As New System.Text.StringBuilder

        Using oImage As Image = Image.FromFile(strFilename)
            oImage.Save(oStream, System.Drawing.Imaging.ImageFormat.Png)
            ' The goal size is in twips, 15 to a pixel at 96 dpi.
            strRtf.Append("{\rtf1{\pict\pngblip\picw" & oImage.Width & "\pich" & oImage.Height)
            ' For a 100 by 50 pixel picture this gives \picwgoal1500 and \pichgoal750.
            strRtf.Append("\picwgoal" & oImage.Width * 15 & "\pichgoal" & oImage.Height * 15 & " ")
        End Using

        ' The bytes were copied into oStream before the Using block disposed the image, so reading
        ' them here does not need the image.
        For Each bByte As Byte In oStream.ToArray()
            strRtf.Append(bByte.ToString("x2"))
        Next
        strRtf.Append("}}")

        ' Assigning SelectedRtf replaces the current selection, or inserts at the caret when
        ' nothing is selected.
        Me.rtxtText.SelectedRtf = strRtf.ToString()
    End Sub
#End Region

End Class
