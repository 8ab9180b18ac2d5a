<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.mnuMain = New System.Windows.Forms.MenuStrip()
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuNew = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuOpen = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRecentFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSave = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSaveAs = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDevice = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuReadFromMemory = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuWriteToMemory = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuWriteSettingToFlash = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAbout = New System.Windows.Forms.ToolStripMenuItem()
        Me.lblPort = New System.Windows.Forms.Label()
        Me.cmbPort = New System.Windows.Forms.ComboBox()
        Me.tabMain = New System.Windows.Forms.TabControl()
        Me.tabVoice = New System.Windows.Forms.TabPage()
        Me.lstSounds = New System.Windows.Forms.ListView()
        Me.tabMusic = New System.Windows.Forms.TabPage()
        Me.lstMusics = New System.Windows.Forms.ListView()
        Me.tabShakhes = New System.Windows.Forms.TabPage()
        Me.lstShakhes = New System.Windows.Forms.ListBox()
        Me.sgmFloor10 = New SevenSegment2.SevenSegment()
        Me.sgmFloor1 = New SevenSegment2.SevenSegment()
        Me.btnSaveShakhes = New System.Windows.Forms.Button()
        Me.btnAddFile = New System.Windows.Forms.Button()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.btnPlay = New System.Windows.Forms.Button()
        Me.stsMain = New System.Windows.Forms.StatusStrip()
        Me.sslPath = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Serial = New System.IO.Ports.SerialPort(Me.components)
        Me.dlgOpen = New System.Windows.Forms.OpenFileDialog()
        Me.dlgSave = New System.Windows.Forms.SaveFileDialog()
        Me.dlgAddFile = New System.Windows.Forms.OpenFileDialog()
        Me.mnuMain.SuspendLayout()
        Me.tabMain.SuspendLayout()
        Me.tabVoice.SuspendLayout()
        Me.tabMusic.SuspendLayout()
        Me.tabShakhes.SuspendLayout()
        Me.stsMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'mnuMain
        '
        Me.mnuMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuDevice, Me.mnuHelp})
        Me.mnuMain.Location = New System.Drawing.Point(0, 0)
        Me.mnuMain.Name = "mnuMain"
        Me.mnuMain.Size = New System.Drawing.Size(634, 24)
        Me.mnuMain.TabIndex = 0
        '
        'mnuFile
        '
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuNew, Me.mnuOpen, Me.mnuRecentFile, Me.mnuSave, Me.mnuSaveAs, Me.mnuExit})
        Me.mnuFile.Name = "mnuFile"
        Me.mnuFile.Text = "فایل"
        '
        'mnuNew
        '
        Me.mnuNew.Name = "mnuNew"
        Me.mnuNew.Text = "جدید"
        '
        'mnuOpen
        '
        Me.mnuOpen.Name = "mnuOpen"
        Me.mnuOpen.Text = "باز کردن"
        '
        'mnuRecentFile
        '
        Me.mnuRecentFile.Name = "mnuRecentFile"
        Me.mnuRecentFile.Text = "آخرین فایل"
        '
        'mnuSave
        '
        Me.mnuSave.Name = "mnuSave"
        Me.mnuSave.Text = "ذخیره"
        '
        'mnuSaveAs
        '
        Me.mnuSaveAs.Name = "mnuSaveAs"
        Me.mnuSaveAs.Text = "ذخیره با نام"
        '
        'mnuExit
        '
        Me.mnuExit.Name = "mnuExit"
        Me.mnuExit.Text = "خروج"
        '
        'mnuDevice
        '
        Me.mnuDevice.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuReadFromMemory, Me.mnuWriteToMemory, Me.mnuWriteSettingToFlash})
        Me.mnuDevice.Name = "mnuDevice"
        Me.mnuDevice.Text = "دستگاه"
        '
        'mnuReadFromMemory
        '
        Me.mnuReadFromMemory.Name = "mnuReadFromMemory"
        Me.mnuReadFromMemory.Text = "خواندن حافظه دستگاه"
        '
        'mnuWriteToMemory
        '
        Me.mnuWriteToMemory.Enabled = False
        Me.mnuWriteToMemory.Name = "mnuWriteToMemory"
        Me.mnuWriteToMemory.Text = "نوشتن در حافظه دستگاه"
        '
        'mnuWriteSettingToFlash
        '
        Me.mnuWriteSettingToFlash.Enabled = False
        Me.mnuWriteSettingToFlash.Name = "mnuWriteSettingToFlash"
        Me.mnuWriteSettingToFlash.Text = "نوشتن تنظیمات در حافظه دستگاه"
        '
        'mnuHelp
        '
        Me.mnuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAbout})
        Me.mnuHelp.Name = "mnuHelp"
        Me.mnuHelp.Text = "راهنما"
        '
        'mnuAbout
        '
        Me.mnuAbout.Name = "mnuAbout"
        Me.mnuAbout.Text = "درباره نرم افزار"
        '
        'lblPort
        '
        Me.lblPort.AutoSize = True
        Me.lblPort.Location = New System.Drawing.Point(12, 33)
        Me.lblPort.Name = "lblPort"
        Me.lblPort.Size = New System.Drawing.Size(31, 13)
        Me.lblPort.TabIndex = 1
        Me.lblPort.Text = "پورت:"
        '
        'cmbPort
        '
        Me.cmbPort.Location = New System.Drawing.Point(52, 30)
        Me.cmbPort.Name = "cmbPort"
        Me.cmbPort.Size = New System.Drawing.Size(200, 21)
        Me.cmbPort.TabIndex = 2
        '
        'tabMain
        '
        Me.tabMain.Controls.Add(Me.tabVoice)
        Me.tabMain.Controls.Add(Me.tabMusic)
        Me.tabMain.Controls.Add(Me.tabShakhes)
        Me.tabMain.Location = New System.Drawing.Point(12, 57)
        Me.tabMain.Name = "tabMain"
        Me.tabMain.SelectedIndex = 0
        Me.tabMain.Size = New System.Drawing.Size(610, 330)
        Me.tabMain.TabIndex = 3
        '
        'tabVoice
        '
        Me.tabVoice.Controls.Add(Me.lstSounds)
        Me.tabVoice.Name = "tabVoice"
        Me.tabVoice.Text = "صداها"
        '
        'lstSounds
        '
        Me.lstSounds.Columns.Add("", 20)
        Me.lstSounds.Columns.Add("ردیف", 40)
        Me.lstSounds.Columns.Add("نام", 110)
        Me.lstSounds.Columns.Add("صفحه", 60)
        Me.lstSounds.Columns.Add("بایت", 50)
        Me.lstSounds.Columns.Add("آدرس", 90)
        Me.lstSounds.Columns.Add("مدت", 60)
        Me.lstSounds.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstSounds.FullRowSelect = True
        Me.lstSounds.HideSelection = False
        Me.lstSounds.MultiSelect = False
        Me.lstSounds.Name = "lstSounds"
        Me.lstSounds.View = System.Windows.Forms.View.Details
        '
        'tabMusic
        '
        Me.tabMusic.Controls.Add(Me.lstMusics)
        Me.tabMusic.Name = "tabMusic"
        Me.tabMusic.Text = "موزیک ها"
        '
        'lstMusics
        '
        Me.lstMusics.Columns.Add("", 20)
        Me.lstMusics.Columns.Add("ردیف", 40)
        Me.lstMusics.Columns.Add("نام", 110)
        Me.lstMusics.Columns.Add("صفحه", 60)
        Me.lstMusics.Columns.Add("بایت", 50)
        Me.lstMusics.Columns.Add("آدرس", 90)
        Me.lstMusics.Columns.Add("مدت", 60)
        Me.lstMusics.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstMusics.FullRowSelect = True
        Me.lstMusics.HideSelection = False
        Me.lstMusics.MultiSelect = False
        Me.lstMusics.Name = "lstMusics"
        Me.lstMusics.View = System.Windows.Forms.View.Details
        '
        'tabShakhes
        '
        Me.tabShakhes.Controls.Add(Me.lstShakhes)
        Me.tabShakhes.Controls.Add(Me.sgmFloor10)
        Me.tabShakhes.Controls.Add(Me.sgmFloor1)
        Me.tabShakhes.Controls.Add(Me.btnSaveShakhes)
        Me.tabShakhes.Name = "tabShakhes"
        Me.tabShakhes.Text = "شاخص طبقات"
        '
        'lstShakhes
        '
        Me.lstShakhes.Location = New System.Drawing.Point(6, 6)
        Me.lstShakhes.Name = "lstShakhes"
        Me.lstShakhes.Size = New System.Drawing.Size(150, 290)
        Me.lstShakhes.TabIndex = 0
        '
        'sgmFloor10
        '
        Me.sgmFloor10.Location = New System.Drawing.Point(200, 40)
        Me.sgmFloor10.Name = "sgmFloor10"
        Me.sgmFloor10.Size = New System.Drawing.Size(114, 152)
        Me.sgmFloor10.TabIndex = 1
        '
        'sgmFloor1
        '
        Me.sgmFloor1.Location = New System.Drawing.Point(320, 40)
        Me.sgmFloor1.Name = "sgmFloor1"
        Me.sgmFloor1.Size = New System.Drawing.Size(114, 152)
        Me.sgmFloor1.TabIndex = 2
        '
        'btnSaveShakhes
        '
        Me.btnSaveShakhes.Location = New System.Drawing.Point(280, 210)
        Me.btnSaveShakhes.Name = "btnSaveShakhes"
        Me.btnSaveShakhes.Size = New System.Drawing.Size(75, 23)
        Me.btnSaveShakhes.TabIndex = 3
        Me.btnSaveShakhes.Text = "ذخیره"
        '
        'btnAddFile
        '
        Me.btnAddFile.Location = New System.Drawing.Point(12, 395)
        Me.btnAddFile.Name = "btnAddFile"
        Me.btnAddFile.Size = New System.Drawing.Size(90, 23)
        Me.btnAddFile.TabIndex = 4
        Me.btnAddFile.Text = "افزودن فایل"
        '
        'btnDelete
        '
        Me.btnDelete.Location = New System.Drawing.Point(108, 395)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(75, 23)
        Me.btnDelete.TabIndex = 5
        Me.btnDelete.Text = "حذف"
        '
        'btnPlay
        '
        Me.btnPlay.Location = New System.Drawing.Point(189, 395)
        Me.btnPlay.Name = "btnPlay"
        Me.btnPlay.Size = New System.Drawing.Size(75, 23)
        Me.btnPlay.TabIndex = 6
        Me.btnPlay.Text = "پخش"
        '
        'stsMain
        '
        Me.stsMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.sslPath})
        Me.stsMain.Location = New System.Drawing.Point(0, 428)
        Me.stsMain.Name = "stsMain"
        Me.stsMain.Size = New System.Drawing.Size(634, 22)
        Me.stsMain.TabIndex = 7
        '
        'sslPath
        '
        Me.sslPath.Name = "sslPath"
        '
        'dlgOpen
        '
        Me.dlgOpen.Filter = "Bin files (*.bin)|*.bin"
        '
        'dlgSave
        '
        Me.dlgSave.Filter = "Bin files (*.bin)|*.bin"
        '
        'dlgAddFile
        '
        Me.dlgAddFile.Filter = "Wave files (*.wav)|*.wav|All files (*.*)|*.*"
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(634, 450)
        Me.Controls.Add(Me.mnuMain)
        Me.Controls.Add(Me.lblPort)
        Me.Controls.Add(Me.cmbPort)
        Me.Controls.Add(Me.tabMain)
        Me.Controls.Add(Me.btnAddFile)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.btnPlay)
        Me.Controls.Add(Me.stsMain)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MainMenuStrip = Me.mnuMain
        Me.MaximizeBox = False
        Me.Name = "frmMain"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.RightToLeftLayout = True
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "پروگرمر دستگاه گویای آسانسور"
        Me.mnuMain.ResumeLayout(False)
        Me.mnuMain.PerformLayout()
        Me.tabMain.ResumeLayout(False)
        Me.tabVoice.ResumeLayout(False)
        Me.tabMusic.ResumeLayout(False)
        Me.tabShakhes.ResumeLayout(False)
        Me.stsMain.ResumeLayout(False)
        Me.stsMain.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents mnuMain As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuNew As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOpen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRecentFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSave As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSaveAs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDevice As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuReadFromMemory As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuWriteToMemory As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuWriteSettingToFlash As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAbout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblPort As System.Windows.Forms.Label
    Friend WithEvents cmbPort As System.Windows.Forms.ComboBox
    Friend WithEvents tabMain As System.Windows.Forms.TabControl
    Friend WithEvents tabVoice As System.Windows.Forms.TabPage
    Friend WithEvents lstSounds As System.Windows.Forms.ListView
    Friend WithEvents tabMusic As System.Windows.Forms.TabPage
    Friend WithEvents lstMusics As System.Windows.Forms.ListView
    Friend WithEvents tabShakhes As System.Windows.Forms.TabPage
    Friend WithEvents lstShakhes As System.Windows.Forms.ListBox
    Friend WithEvents sgmFloor10 As SevenSegment2.SevenSegment
    Friend WithEvents sgmFloor1 As SevenSegment2.SevenSegment
    Friend WithEvents btnSaveShakhes As System.Windows.Forms.Button
    Friend WithEvents btnAddFile As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnPlay As System.Windows.Forms.Button
    Friend WithEvents stsMain As System.Windows.Forms.StatusStrip
    Friend WithEvents sslPath As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Serial As System.IO.Ports.SerialPort
    Friend WithEvents dlgOpen As System.Windows.Forms.OpenFileDialog
    Friend WithEvents dlgSave As System.Windows.Forms.SaveFileDialog
    Friend WithEvents dlgAddFile As System.Windows.Forms.OpenFileDialog
End Class
