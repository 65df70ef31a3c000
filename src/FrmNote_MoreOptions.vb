' Adds menu actions to the note form's rich text editor: inserting a text file's contents at the
' caret, toggling bullets, setting paragraph indentation, and opening page setup and print
' preview. Both print dialogs are pointed at the same pdPrintDoc, so page settings chosen in setup
' carry over into the preview.
Option Compare Text

Imports System
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.Drawing.Text
Imports System.Windows
Imports System.Windows.Forms


Partial Public Class FrmNote
    Inherits System.Windows.Forms.Form
#Region "designer code"

    Friend WithEvents dPageSetup As System.Windows.Forms.PageSetupDialog
    Friend WithEvents dPrintPreview As System.Windows.Forms.PrintPreviewDialog
    ''' <summary>
    ''' The editor that every handler here reads or changes; each action works on its current
    ''' selection.
    ''' </summary>
    Friend WithEvents rtxtText As RichTextBoxExtended

#End Region

#Region "MainMenuMoreOptions"

    Private Sub mnuText_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                                Handles mnuText.Click

        Dim sTextToInsert As String
        Dim sFileName As String
        Dim sErrMessage As String

        Try

            With ofDialog
                .Title = "Insert Text From Document..."
                .InitialDirectory = System.Environment.GetFolderPath(System.Environment.SpecialFolder.Personal)
                ' Clearing the name keeps an earlier pick from being preselected and lets the
                ' empty-name check below catch a dialog closed without a choice.
                .FileName = ""
                .Filter = "Text Document|*.txt"
                .FilterIndex = 1
                .Multiselect = False

                ' Cancel leaves before any file is opened, so file number 1 is only in use once a
                ' name was chosen.
                If .ShowDialog = DialogResult.Cancel Then Exit Sub

                If .FileName <> "" Then
                    sFileName = .FileName
                Else
                    Exit Sub
                End If

                ' Uses the legacy numbered-file API with number 1; LOF gives the file's length, so
                ' the whole file is read in one call.
                FileOpen(1, sFileName, OpenMode.Input)
                sTextToInsert = InputString(1, CInt(LOF(1)))
                FileClose(1)

                ' Replaces the selected text, or inserts at the caret when nothing is selected.
                rtxtText.SelectedText = sTextToInsert

            End With

        Catch ex As Exception

            ' A failed read would leave the file open; closing it lets later inserts open number 1.
            FileClose(1)
            sErrMessage = "An error occured while while trying to insert the text." & ControlChars.NewLine & ControlChars.NewLine
            sErrMessage &= "This function will not continue." & ControlChars.NewLine
            MsgBox(sErrMessage, MsgBoxStyle.Exclamation, "Insert Text Error")

        End Try

    End Sub

    '// bullets
    Private Sub mnuBullets_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'enable bullets, to disable use: rtxtText.selectionbullet = false
        'set indentations with rtxtText.bulletindent = x, where x = pixels
        'do not use the space character to indent if using bullets, use rtxtText.bulletindent

        If rtxtText.SelectionBullet Then
            ' Clearing the flag removes bullets from the paragraphs in the selection.
            rtxtText.SelectionBullet = False

        Else
            ' The indent is set before bullets are switched on, so the new bullets get it.
            rtxtText.BulletIndent = 15 'this is important, see rtf help
            rtxtText.SelectionBullet = True

        End If

    End Sub

    '// set indentation
    Private Sub mnuIndent5Pts_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Applies to every paragraph touched by the selection, not just the caret's line.
        rtxtText.SelectionIndent = 5
    End Sub

    Private Sub mnuIndent10Pts_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        rtxtText.SelectionIndent = 10
    End Sub

    Private Sub mnuIndent15Pts_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        rtxtText.SelectionIndent = 15
    End Sub

    Private Sub mnuIndent20Pts_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        rtxtText.SelectionIndent = 20
    End Sub

    Private Sub mnuIndentNone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Zero removes any indent set by the handlers above.
        rtxtText.SelectionIndent = 0
    End Sub

    '// print preview and page setup
    Private Sub mnuPageSetup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The dialog needs a document to edit; assigning pdPrintDoc makes its page settings the
        ' ones changed.
        dPageSetup.Document = pdPrintDoc
        dPageSetup.ShowDialog()
    End Sub

    Private Sub mnuPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The preview renders pdPrintDoc, so margins or paper chosen in page setup show here.
        dPrintPreview.Document = pdPrintDoc
        dPrintPreview.ShowDialog()
    End Sub

#End Region

End Class
