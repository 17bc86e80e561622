Option Explicit On
Imports System.Windows.Forms


''' <summary>
''' Wraps a tray icon with a two-item context menu. Tray_ON hides a form and shows the icon.
''' Double-clicking the icon, or choosing the first menu item, brings the form back. The second menu
''' item hides the icon and raises CloseToolClicked, leaving the actual shutdown to the subscriber.
''' </summary>
Public Class cSystray

    '-------------------------------------------------------------------------------
    Private frmSysTray As New System.Windows.Forms.Form

    '-------------------------------------------------------------------------------
    ' Events ----------

    ' Sub-like Event
    Public Event CloseToolClicked()

    ' Handles for WithEvents statements
    WithEvents niSysTray As New System.Windows.Forms.NotifyIcon
    ''' <summary>
    ''' The menu and its items are built here, but they are attached to the icon only when Tray_ON
    ''' runs.
    ''' </summary>
    WithEvents cmSysTray As New System.Windows.Forms.ContextMenu
    WithEvents miReturn As New System.Windows.Forms.MenuItem
    WithEvents miExit As New System.Windows.Forms.MenuItem
    '-------------------------------------------------------------------------------
    'Nur als Klasse anzulegen   New(Icon, Text)
    Public Sub New(ByVal icoValue As System.Drawing.Icon, ByVal txtValue As String)
        With niSysTray
            .Icon = icoValue
            .Text = txtValue
        End With

        ' This caption is fixed and does not follow the tooltip text passed in.
        miReturn.Text = "Show LT Stream2Dream"
        miExit.Text = "Exit"
    End Sub
    '-------------------------------------------------------------------------------
    ' Sub that puts your form into system tray
    '------------------------------------------------------------------------------
    Public Sub Tray_ON(ByVal frmValue As System.Windows.Forms.Form)

        With cmSysTray.MenuItems
            .Add(miReturn)
            .Add(miExit)
        End With
        niSysTray.ContextMenu = cmSysTray
        AddHandler miReturn.Click, AddressOf Me.Return_Click
        niSysTray.Visible = True
        frmValue.Visible = False

        ' The handlers below show this form again, so it must be stored; until Tray_ON runs, the
        ' icon is not visible and those handlers cannot fire.
        frmSysTray = frmValue

    End Sub

    ' -------------------------------------------------------------------------------
    Private Sub niSystray_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles niSysTray.DoubleClick
        ' The icon is hidden before the form is shown, so the tray entry and the window are never
        ' visible together.
        niSysTray.Visible = False
        frmSysTray.Visible = True
    End Sub

    Private Sub Return_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miReturn.Click
        niSysTray.Visible = False
        frmSysTray.Visible = True
    End Sub

    Private Sub miExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miExit.Click
        niSysTray.Visible = False
        ' Nothing is closed here; the owner's CloseToolClicked handler decides what exiting means.
        RaiseEvent CloseToolClicked()

    End Sub


End Class
