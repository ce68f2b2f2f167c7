Partial Class frmMain
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbStart As System.Windows.Forms.ComboBox
    Friend WithEvents cmbAMPMoff As System.Windows.Forms.ComboBox
    Friend WithEvents cmbAMPMon As System.Windows.Forms.ComboBox
    Friend WithEvents cmbEnd As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnStart As System.Windows.Forms.Button
    Friend WithEvents btnInterrupt As System.Windows.Forms.Button
    Friend WithEvents btnCode As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtDelayCode As System.Windows.Forms.TextBox
    Friend WithEvents tmrMain As System.Windows.Forms.Timer
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents mnuFile As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFileReg As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFilExit As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFileRegKey As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFilRegOL As System.Windows.Forms.MenuItem
    Friend WithEvents mnuRun As System.Windows.Forms.MenuItem
    Friend WithEvents mnuRunStart As System.Windows.Forms.MenuItem
    Friend WithEvents mnuRunStop As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFileHide As System.Windows.Forms.MenuItem

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmMain))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbStart = New System.Windows.Forms.ComboBox()
        Me.cmbAMPMoff = New System.Windows.Forms.ComboBox()
        Me.cmbAMPMon = New System.Windows.Forms.ComboBox()
        Me.cmbEnd = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnStart = New System.Windows.Forms.Button()
        Me.btnInterrupt = New System.Windows.Forms.Button()
        Me.btnCode = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtDelayCode = New System.Windows.Forms.TextBox()
        Me.tmrMain = New System.Windows.Forms.Timer(Me.components)
        Me.Label4 = New System.Windows.Forms.Label()
        Me.MainMenu1 = New System.Windows.Forms.MainMenu()
        Me.mnuFile = New System.Windows.Forms.MenuItem()
        Me.mnuFileReg = New System.Windows.Forms.MenuItem()
        Me.mnuFileRegKey = New System.Windows.Forms.MenuItem()
        Me.mnuFilRegOL = New System.Windows.Forms.MenuItem()
        Me.mnuFileHide = New System.Windows.Forms.MenuItem()
        Me.mnuFilExit = New System.Windows.Forms.MenuItem()
        Me.mnuRun = New System.Windows.Forms.MenuItem()
        Me.mnuRunStart = New System.Windows.Forms.MenuItem()
        Me.mnuRunStop = New System.Windows.Forms.MenuItem()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(232, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "What is the latest that the PC should be on?"
        '
        'cmbStart
        '
        Me.cmbStart.Items.AddRange(New Object() {"1:00", "2:00", "3:00", "4:00", "5:00", "6:00", "7:00", "8:00", "9:00", "10:00", "11:00", "12:00"})
        Me.cmbStart.Location = New System.Drawing.Point(64, 32)
        Me.cmbStart.Name = "cmbStart"
        Me.cmbStart.Size = New System.Drawing.Size(80, 21)
        Me.cmbStart.TabIndex = 1
        '
        'cmbAMPMoff
        '
        Me.cmbAMPMoff.Items.AddRange(New Object() {"AM", "PM"})
        Me.cmbAMPMoff.Location = New System.Drawing.Point(152, 88)
        Me.cmbAMPMoff.Name = "cmbAMPMoff"
        Me.cmbAMPMoff.Size = New System.Drawing.Size(64, 21)
        Me.cmbAMPMoff.TabIndex = 2
        '
        'cmbAMPMon
        '
        Me.cmbAMPMon.Items.AddRange(New Object() {"AM", "PM"})
        Me.cmbAMPMon.Location = New System.Drawing.Point(152, 32)
        Me.cmbAMPMon.Name = "cmbAMPMon"
        Me.cmbAMPMon.Size = New System.Drawing.Size(64, 21)
        Me.cmbAMPMon.TabIndex = 5
        '
        'cmbEnd
        '
        Me.cmbEnd.Items.AddRange(New Object() {"1:00", "2:00", "3:00", "4:00", "5:00", "6:00", "7:00", "8:00", "9:00", "10:00", "11:00", "12:00"})
        Me.cmbEnd.Location = New System.Drawing.Point(64, 88)
        Me.cmbEnd.Name = "cmbEnd"
        Me.cmbEnd.Size = New System.Drawing.Size(80, 21)
        Me.cmbEnd.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 64)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(152, 16)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "When can they start using it?"
        '
        'btnStart
        '
        Me.btnStart.Location = New System.Drawing.Point(200, 176)
        Me.btnStart.Name = "btnStart"
        Me.btnStart.TabIndex = 6
        Me.btnStart.Text = "Start"
        '
        'btnInterrupt
        '
        Me.btnInterrupt.Location = New System.Drawing.Point(200, 208)
        Me.btnInterrupt.Name = "btnInterrupt"
        Me.btnInterrupt.TabIndex = 7
        Me.btnInterrupt.Text = "Interrupt"
        '
        'btnCode
        '
        Me.btnCode.Location = New System.Drawing.Point(200, 144)
        Me.btnCode.Name = "btnCode"
        Me.btnCode.TabIndex = 8
        Me.btnCode.Text = "Enter Code"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 120)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(100, 16)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "Delay bed time:"
        '
        'txtDelayCode
        '
        Me.txtDelayCode.Location = New System.Drawing.Point(24, 144)
        Me.txtDelayCode.Name = "txtDelayCode"
        Me.txtDelayCode.Size = New System.Drawing.Size(152, 20)
        Me.txtDelayCode.TabIndex = 10
        Me.txtDelayCode.Text = ""
        '
        'tmrMain
        '
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(16, 176)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(168, 56)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "Once you press 'Start', you will need to enter the control disk, available from " & _
        "the Integration Wizard, to change these settings"
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuFile, Me.mnuRun})
        '
        'mnuFile
        '
        Me.mnuFile.Index = 0
        Me.mnuFile.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuFileReg, Me.mnuFileHide, Me.mnuFilExit})
        Me.mnuFile.Text = "File"
        '
        'mnuFileReg
        '
        Me.mnuFileReg.Index = 0
        Me.mnuFileReg.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuFileRegKey, Me.mnuFilRegOL})
        Me.mnuFileReg.Text = "Register"
        '
        'mnuFileRegKey
        '
        Me.mnuFileRegKey.Index = 0
        Me.mnuFileRegKey.Text = "Enter Key Code"
        '
        'mnuFilRegOL
        '
        Me.mnuFilRegOL.Index = 1
        Me.mnuFilRegOL.Text = "Register Online"
        '
        'mnuFileHide
        '
        Me.mnuFileHide.Index = 1
        Me.mnuFileHide.Text = "Hide"
        '
        'mnuFilExit
        '
        Me.mnuFilExit.Index = 2
        Me.mnuFilExit.Text = "Exit"
        '
        'mnuRun
        '
        Me.mnuRun.Index = 1
        Me.mnuRun.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuRunStart, Me.mnuRunStop})
        Me.mnuRun.Text = "Running"
        '
        'mnuRunStart
        '
        Me.mnuRunStart.Index = 0
        Me.mnuRunStart.Text = "Start"
        '
        'mnuRunStop
        '
        Me.mnuRunStop.Index = 1
        Me.mnuRunStop.Text = "Stop"
        '
        'frmMain
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(288, 237)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtDelayCode)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.btnCode)
        Me.Controls.Add(Me.btnInterrupt)
        Me.Controls.Add(Me.btnStart)
        Me.Controls.Add(Me.cmbAMPMon)
        Me.Controls.Add(Me.cmbEnd)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cmbAMPMoff)
        Me.Controls.Add(Me.cmbStart)
        Me.Controls.Add(Me.Label1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Menu = Me.MainMenu1
        Me.Name = "frmMain"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Get to bed, you!"
        Me.WindowState = System.Windows.Forms.FormWindowState.Minimized
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
