<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class fMain
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(fMain))
        Me.LTOn = New System.Windows.Forms.PictureBox()
        Me.Logo = New System.Windows.Forms.PictureBox()
        Me.InfoOff = New System.Windows.Forms.PictureBox()
        Me.InfoOn = New System.Windows.Forms.PictureBox()
        Me.StartOn = New System.Windows.Forms.PictureBox()
        Me.StartOff = New System.Windows.Forms.PictureBox()
        Me.ConfigOn = New System.Windows.Forms.PictureBox()
        Me.ConfigOff = New System.Windows.Forms.PictureBox()
        Me.LTOff = New System.Windows.Forms.PictureBox()
        Me.ExitOn = New System.Windows.Forms.PictureBox()
        Me.ExitOff = New System.Windows.Forms.PictureBox()
        CType(Me.LTOn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Logo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.InfoOff, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.InfoOn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StartOn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StartOff, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ConfigOn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ConfigOff, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LTOff, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ExitOn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ExitOff, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LTOn
        '
        Me.LTOn.BackColor = System.Drawing.Color.Transparent
        Me.LTOn.Image = Global.LT_Stream2Dream.My.Resources.Resources.BTN4__lt_on_
        Me.LTOn.Location = New System.Drawing.Point(496, 240)
        Me.LTOn.Name = "LTOn"
        Me.LTOn.Size = New System.Drawing.Size(80, 80)
        Me.LTOn.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.LTOn.TabIndex = 11
        Me.LTOn.TabStop = False
        '
        'Logo
        '
        Me.Logo.BackColor = System.Drawing.Color.Transparent
        Me.Logo.Image = CType(resources.GetObject("Logo.Image"), System.Drawing.Image)
        Me.Logo.Location = New System.Drawing.Point(0, 0)
        Me.Logo.Name = "Logo"
        Me.Logo.Size = New System.Drawing.Size(500, 400)
        Me.Logo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Logo.TabIndex = 10
        Me.Logo.TabStop = False
        '
        'InfoOff
        '
        Me.InfoOff.BackColor = System.Drawing.Color.Transparent
        Me.InfoOff.Image = Global.LT_Stream2Dream.My.Resources.Resources.BTN3__info_off_
        Me.InfoOff.Location = New System.Drawing.Point(496, 160)
        Me.InfoOff.Name = "InfoOff"
        Me.InfoOff.Size = New System.Drawing.Size(80, 80)
        Me.InfoOff.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.InfoOff.TabIndex = 9
        Me.InfoOff.TabStop = False
        '
        'InfoOn
        '
        Me.InfoOn.BackColor = System.Drawing.Color.Transparent
        Me.InfoOn.Image = Global.LT_Stream2Dream.My.Resources.Resources.BTN3__info_on_
        Me.InfoOn.Location = New System.Drawing.Point(496, 160)
        Me.InfoOn.Name = "InfoOn"
        Me.InfoOn.Size = New System.Drawing.Size(80, 80)
        Me.InfoOn.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.InfoOn.TabIndex = 8
        Me.InfoOn.TabStop = False
        '
        'StartOn
        '
        Me.StartOn.Image = Global.LT_Stream2Dream.My.Resources.Resources.BTN1__stream_on_
        Me.StartOn.Location = New System.Drawing.Point(496, 0)
        Me.StartOn.Name = "StartOn"
        Me.StartOn.Size = New System.Drawing.Size(80, 80)
        Me.StartOn.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.StartOn.TabIndex = 12
        Me.StartOn.TabStop = False
        '
        'StartOff
        '
        Me.StartOff.BackColor = System.Drawing.Color.Transparent
        Me.StartOff.Image = Global.LT_Stream2Dream.My.Resources.Resources.BTN1__stream_off_
        Me.StartOff.Location = New System.Drawing.Point(496, 0)
        Me.StartOff.Name = "StartOff"
        Me.StartOff.Size = New System.Drawing.Size(80, 80)
        Me.StartOff.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.StartOff.TabIndex = 6
        Me.StartOff.TabStop = False
        '
        'ConfigOn
        '
        Me.ConfigOn.BackColor = System.Drawing.Color.Transparent
        Me.ConfigOn.Image = Global.LT_Stream2Dream.My.Resources.Resources.BTN2__setup_on_
        Me.ConfigOn.Location = New System.Drawing.Point(496, 80)
        Me.ConfigOn.Name = "ConfigOn"
        Me.ConfigOn.Size = New System.Drawing.Size(80, 80)
        Me.ConfigOn.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.ConfigOn.TabIndex = 5
        Me.ConfigOn.TabStop = False
        '
        'ConfigOff
        '
        Me.ConfigOff.BackColor = System.Drawing.Color.Transparent
        Me.ConfigOff.Image = Global.LT_Stream2Dream.My.Resources.Resources.BTN2__setup_off_
        Me.ConfigOff.Location = New System.Drawing.Point(496, 80)
        Me.ConfigOff.Name = "ConfigOff"
        Me.ConfigOff.Size = New System.Drawing.Size(80, 80)
        Me.ConfigOff.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.ConfigOff.TabIndex = 4
        Me.ConfigOff.TabStop = False
        '
        'LTOff
        '
        Me.LTOff.BackColor = System.Drawing.Color.Transparent
        Me.LTOff.Image = Global.LT_Stream2Dream.My.Resources.Resources.BTN4__lt_off_
        Me.LTOff.Location = New System.Drawing.Point(496, 240)
        Me.LTOff.Name = "LTOff"
        Me.LTOff.Size = New System.Drawing.Size(80, 80)
        Me.LTOff.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.LTOff.TabIndex = 2
        Me.LTOff.TabStop = False
        '
        'ExitOn
        '
        Me.ExitOn.BackColor = System.Drawing.Color.Transparent
        Me.ExitOn.Image = Global.LT_Stream2Dream.My.Resources.Resources.BTN5__shutdown_on_
        Me.ExitOn.Location = New System.Drawing.Point(496, 320)
        Me.ExitOn.Name = "ExitOn"
        Me.ExitOn.Size = New System.Drawing.Size(80, 80)
        Me.ExitOn.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.ExitOn.TabIndex = 1
        Me.ExitOn.TabStop = False
        '
        'ExitOff
        '
        Me.ExitOff.BackColor = System.Drawing.Color.Transparent
        Me.ExitOff.Image = Global.LT_Stream2Dream.My.Resources.Resources.BTN5__shutdown_off_
        Me.ExitOff.Location = New System.Drawing.Point(496, 320)
        Me.ExitOff.Name = "ExitOff"
        Me.ExitOff.Size = New System.Drawing.Size(80, 80)
        Me.ExitOff.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.ExitOff.TabIndex = 0
        Me.ExitOff.TabStop = False
        '
        'fMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(576, 398)
        Me.ControlBox = False
        Me.Controls.Add(Me.LTOn)
        Me.Controls.Add(Me.Logo)
        Me.Controls.Add(Me.InfoOff)
        Me.Controls.Add(Me.InfoOn)
        Me.Controls.Add(Me.StartOn)
        Me.Controls.Add(Me.StartOff)
        Me.Controls.Add(Me.ConfigOn)
        Me.Controls.Add(Me.ConfigOff)
        Me.Controls.Add(Me.LTOff)
        Me.Controls.Add(Me.ExitOn)
        Me.Controls.Add(Me.ExitOff)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "fMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "CYRINO Stream2Dream"
        CType(Me.LTOn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Logo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.InfoOff, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.InfoOn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StartOn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StartOff, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ConfigOn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ConfigOff, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LTOff, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ExitOn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ExitOff, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ExitOff As System.Windows.Forms.PictureBox
    Friend WithEvents ExitOn As System.Windows.Forms.PictureBox
    Friend WithEvents LTOff As System.Windows.Forms.PictureBox
    Friend WithEvents ConfigOff As System.Windows.Forms.PictureBox
    Friend WithEvents ConfigOn As System.Windows.Forms.PictureBox
    Friend WithEvents StartOff As System.Windows.Forms.PictureBox
    Friend WithEvents StartOn As System.Windows.Forms.PictureBox
    Friend WithEvents InfoOn As System.Windows.Forms.PictureBox
    Friend WithEvents InfoOff As System.Windows.Forms.PictureBox
    Friend WithEvents Logo As System.Windows.Forms.PictureBox
    Friend WithEvents LTOn As System.Windows.Forms.PictureBox

End Class
