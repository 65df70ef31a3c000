Option Compare Text
Option Explicit On 
Option Strict On

''' <summary>
''' FrmColours for the flash pair: it shows and saves the note's flash colours, and leaves the
''' note's own style colours as they are.
''' </summary>
Public Class FrmFlashColours

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' FormName must be a FrmNote, or CType throws. This must run before Save, which uses oWindow.
    ''' </summary>
    Public Shadows Sub ShowWindow(ByVal FormName As Form)
        MyBase.ShowWindow(FormName)
        Me.picTitleColour.BackColor = Me.oWindow.oFlashTitleColour
        Me.picBodyColour.BackColor = Me.oWindow.oFlashCenterColour
    End Sub

    ''' <summary>
    ''' Runs through the base's Handles bSave.Click, so it has no Handles of its own.
    ''' </summary>
    Protected Overrides Sub bSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The pair is stored first so the flash menu item finds it in place.
        Me.oWindow.oFlashTitleColour = Me.picTitleColour.BackColor
        Me.oWindow.oFlashCenterColour = Me.picBodyColour.BackColor
        Call Me.oWindow.wndSelectFlashing(Me.oWindow.mnuFlashCustom)
        Me.Close()
    End Sub
End Class
