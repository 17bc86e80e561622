' Main window that hosts one content panel at a time and a row of hover-swapped image buttons,
' each made of an "On" and an "Off" control stacked on top of each other. ShowPanel swaps the
' content area between the configuration panel and the stream starter panel, using mPanelSelected
' to know which one to remove first. The stream starter panel drives the window through its
' events: it can lock or unlock the buttons, send the window to the tray or shut the machine down
' through WMI. Exiting, from the button or from the tray, goes through ExitTool, which saves
' settings and closes the stream starter's connections.
Imports System.IO
Imports System.Diagnostics
Imports System.Diagnostics.Process
Imports System.Management

Public Class fMain

    ''' <summary>
    ''' Receives a new Process on every homepage click.
    ''' </summary>
    Private PR As Process
    ''' <summary>
    ''' Set the first time a stream starter panel is created and never reset, so ExitTool calls
    ''' CloseConnections only if such a panel has existed.
    ''' </summary>
    Private CreatedStreamStarter As Boolean = False
    ''' <summary>
    ''' Name of the panel currently shown. Empty means no panel yet and the logo still visible;
    ''' ShowPanel compares it with the literal names "PanelConfiguration" and "PanelStreamstarter".
    ''' </summary>
    Private mPanelSelected As String = ""
    ''' <summary>
    ''' Created once with the form and only removed from Controls when hidden, never disposed, so
    ''' its state survives panel switches.
    ''' </summary>
    Private PanelConfiguration As New pConfiguration

#Region "Events"

    ''' <summary>
    ''' The field is replaced each time the panel is shown, and because it is WithEvents the Handles
    ''' clauses below follow each new instance.
    ''' </summary>
    Private WithEvents PanelStreamstarter As pStreamStarter
    ''' <summary>
    ''' One instance for the form's lifetime: it is hidden rather than closed so it can be shown
    ''' again.
    ''' </summary>
    Private WithEvents About As New fAbout
    Private WithEvents m_ToolTip As New ToolTip
    Private WithEvents mTray As cSystray

#End Region

#Region "Form"

    ''' <summary>
    ''' The Off half starts in front as the idle look. The configuration panel is sized here but not
    ''' added, so the logo shows until a panel is chosen.
    ''' </summary>
    Private Sub Main_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'Elements on top

        ExitOn.SendToBack()
        ExitOff.BringToFront()

        InfoOn.SendToBack()
        InfoOff.BringToFront()

        LTOn.SendToBack()
        LTOff.BringToFront()

        ConfigOn.SendToBack()
        ConfigOff.BringToFront()

        StartOn.SendToBack()
        StartOff.BringToFront()

        'Configuration Panel is default panel

        PanelConfiguration.Left = 0
        PanelConfiguration.Top = 0
        PanelConfiguration.Width = 500
        PanelConfiguration.Height = 400

        'Create tray object
        mTray = New cSystray(Me.Icon, "CYRINO Stream2Dream")

        'Check if auto start file exists
        If File.Exists(Path.Combine(CurDir(), "autostart")) Then
            ' A file named "autostart" in the current directory skips the logo and opens the
            ' stream starter at once.
            ShowPanel("PanelStreamstarter")
        End If

    End Sub
#End Region

#Region "Panel Buttons"

#Region "Exit"
    Private Sub ExitOn_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ExitOn.MouseClick
        ExitTool()
    End Sub

    ''' <summary>
    ''' Shared by the exit button and the tray menu, so both paths save settings and close
    ''' connections before closing.
    ''' </summary>
    Private Sub ExitTool()
        'Save settings
        My.Settings.Save()

        'Close connections
        If CreatedStreamStarter = True Then PanelStreamstarter.CloseConnections()

        Me.Close()
    End Sub

    Private Sub ExitOn_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ExitOn.MouseLeave
        ExitOn.SendToBack()
        ExitOff.BringToFront()
    End Sub

    Private Sub ExitOff_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ExitOff.MouseEnter
        ' Bringing the On half above the Off half lets it receive the click and the MouseLeave
        ' that swaps the pair back.
        ExitOn.BringToFront()
        ExitOff.SendToBack()
    End Sub

#End Region

#Region "Info"

    Private Sub InfoOn_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles InfoOn.MouseClick
        ' The main form stays disabled until About raises AboutClosed.
        Me.Enabled = False
        About.Show()
    End Sub

    Private Sub About_AboutClosed() Handles About.AboutClosed
        Me.Enabled = True
        About.Hide()
    End Sub

    Private Sub InfoOn_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles InfoOn.MouseLeave
        InfoOn.SendToBack()
        InfoOff.BringToFront()
    End Sub

    Private Sub InfoOff_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles InfoOff.MouseEnter
        InfoOn.BringToFront()
        InfoOff.SendToBack()
    End Sub

#End Region

#Region "CYRINO Button"

    Private Sub LTOn_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LTOn.MouseClick
        Try
            ' Any exception from Start is swallowed, so a failed launch leaves the click with no
            ' effect.
            PR = New Process
            PR.StartInfo.FileName = "http://www.ltteam.example/"
            PR.Start()
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub

    Private Sub LTOn_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles LTOn.MouseLeave
        LTOn.SendToBack()
        LTOff.BringToFront()
    End Sub

    Private Sub LTOff_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles LTOff.MouseEnter
        LTOn.BringToFront()
        LTOff.SendToBack()
    End Sub

#End Region

#Region "Configuration"
    Private Sub ConfigOn_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ConfigOn.MouseClick
        ShowPanel("PanelConfiguration")
    End Sub

    Private Sub ConfigOn_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ConfigOn.MouseLeave
        ConfigOn.SendToBack()
        ConfigOff.BringToFront()
    End Sub

    Private Sub ConfigOff_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ConfigOff.MouseEnter
        ConfigOn.BringToFront()
        ConfigOff.SendToBack()
    End Sub

#End Region

#Region "Stream Starter"
    Private Sub StartOn_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles StartOn.MouseClick
        ShowPanel("PanelStreamstarter")
    End Sub

    Private Sub StartOn_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles StartOn.MouseLeave
        StartOn.SendToBack()
        StartOff.BringToFront()
    End Sub

    Private Sub StartOff_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles StartOff.MouseEnter
        StartOn.BringToFront()
        StartOff.SendToBack()
    End Sub
#End Region

#End Region

#Region "Display Panel"

    ''' <summary>
    ''' Removes the current panel, then adds the requested one. Example: from "" to
    ''' "PanelStreamstarter" hides the logo and adds a fresh pStreamStarter. Picking the stream
    ''' starter again disposes the old instance and builds a new one. A name matching neither branch
    ''' leaves the area empty but is still stored.
    ''' </summary>
    Private Sub ShowPanel(ByVal newPanel As String)

        'Remove unused panels
        If mPanelSelected = "PanelConfiguration" Then
            Me.Controls.Remove(PanelConfiguration)
        ElseIf mPanelSelected = "PanelStreamstarter" Then
            Me.Controls.Remove(PanelStreamstarter)
            ' Connections are closed before Dispose so they are not left open by a disposed panel.
            PanelStreamstarter.CloseConnections()
            PanelStreamstarter.Dispose()
        ElseIf mPanelSelected = "" Then
            Logo.Visible = False
        End If

        'Show selected panel
        If newPanel = "PanelConfiguration" Then
            Me.Controls.Add(PanelConfiguration)
        ElseIf newPanel = "PanelStreamstarter" Then
            PanelStreamstarter = New pStreamStarter
            CreatedStreamStarter = True

            PanelStreamstarter.Left = 0
            PanelStreamstarter.Top = 0
            PanelStreamstarter.Width = 500
            PanelStreamstarter.Height = 400
            Me.Controls.Add(PanelStreamstarter)
        End If

        'Set new panel
        mPanelSelected = newPanel
    End Sub

#End Region

#Region "Streamstarter Events"

    ''' <summary>
    ''' Pushes the On image behind and disables both halves of every button, so nothing responds to
    ''' hover or click.
    ''' </summary>
    Private Sub PanelStreamstarter_DisableButtons() Handles PanelStreamstarter.DisableButtons
        StartOn.SendToBack()
        StartOff.BringToFront()

        ExitOn.Enabled = False
        InfoOn.Enabled = False
        LTOn.Enabled = False
        ConfigOn.Enabled = False
        StartOn.Enabled = False

        ExitOff.Enabled = False
        InfoOff.Enabled = False
        LTOff.Enabled = False
        ConfigOff.Enabled = False
        StartOff.Enabled = False
    End Sub

    Private Sub PanelStreamstarter_EnableButtons() Handles PanelStreamstarter.EnableButtons
        'Enable buttons
        ExitOn.Enabled = True
        InfoOn.Enabled = True
        LTOn.Enabled = True
        ConfigOn.Enabled = True
        StartOn.Enabled = True

        ExitOff.Enabled = True
        InfoOff.Enabled = True
        LTOff.Enabled = True
        ConfigOff.Enabled = True
        StartOff.Enabled = True

    End Sub

    ''' <summary>
    ''' Re-enables everything except ConfigOn and StartOn, which are disposed. From then on only
    ''' their Off halves remain, showing the "disabled while streaming" and "already streaming"
    ''' tooltips.
    ''' </summary>
    Private Sub PanelStreamstarter_EnableSpecialButtons() Handles PanelStreamstarter.EnableSpecialButtons
        'Enable special buttons
        ExitOn.Enabled = True
        ExitOff.Enabled = True
        InfoOn.Enabled = True
        InfoOff.Enabled = True
        LTOn.Enabled = True
        LTOff.Enabled = True
        ConfigOff.Enabled = True
        StartOff.Enabled = True

        'Remove unnecessary toolbuttons
        ConfigOn.Dispose()
        StartOn.Dispose()
    End Sub

    ''' <summary>
    ''' The On halves get tooltips describing their action; ConfigOff and StartOff get tooltips
    ''' explaining why they are inactive.
    ''' </summary>
    Public Sub New()
        'The gui, etc.
        InitializeComponent()

        'Tooltips - Set text
        m_ToolTip.SetToolTip(ExitOn, "Exit Tool")
        m_ToolTip.SetToolTip(InfoOn, "Information")
        m_ToolTip.SetToolTip(LTOn, "Visit CYRINO-Team Homepage")
        m_ToolTip.SetToolTip(ConfigOn, "Configuration")
        m_ToolTip.SetToolTip(StartOn, "Start Streaming")
        m_ToolTip.SetToolTip(ConfigOff, "This function is disabled while streaming")
        m_ToolTip.SetToolTip(StartOff, "The tool is already streaming")

        'Tooltips - Set color
        m_ToolTip.BackColor = Color.LightGray
        m_ToolTip.ForeColor = Color.Black

    End Sub

    Private Sub PanelStreamstarter_ShutDownPC() Handles PanelStreamstarter.ShutDownPC
        Dim objWMIService As System.Management.ManagementObject
        Dim oParams As Object()
        Dim objOSDetails As System.Management.ManagementObjectSearcher

        ' Impersonation with privileges enabled, which the WMI shutdown method requires.
        Dim objOptions As New ConnectionOptions
        objOptions.Impersonation = ImpersonationLevel.Impersonate
        objOptions.Authentication = AuthenticationLevel.Packet
        objOptions.EnablePrivileges = True
        ' Points at the local machine's cimv2 namespace, by machine name.
        Dim objWMIScope As New System.Management.ManagementScope("\\" & System.Environment.MachineName & "\root\cimv2", _
        objOptions)

        Dim objWMIQuery As New System.Management.SelectQuery("SELECT * FROM win32_operatingsystem")
        objOSDetails = New System.Management.ManagementObjectSearcher _
        (objWMIScope, objWMIQuery)

        ' The arguments Win32Shutdown expects: the flags value, then the reserved value.
        oParams = New Object() {1, 0}

        ' Calls Win32Shutdown on every operating system instance the query returns.
        For Each objWMIService In objOSDetails.Get()
            objWMIService.InvokeMethod("Win32Shutdown", oParams)
        Next
    End Sub

#End Region

    Private Sub mTray_CloseToolClicked() Handles mTray.CloseToolClicked
        'Exit tool
        ExitTool()
    End Sub

    ''' <summary>
    ''' Hides the form and passes it to the tray object, which now holds the only visible entry
    ''' point, including CloseToolClicked.
    ''' </summary>
    Private Sub PanelStreamstarter_ToSystray() Handles PanelStreamstarter.ToSystray
        Me.Visible = False
        mTray.Tray_ON(Me)
    End Sub
End Class
