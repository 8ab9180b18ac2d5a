<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWrtieToFlashMemory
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmWrtieToFlashMemory))
        Me.tmrCheckFinish = New System.Windows.Forms.Timer(Me.components)
        Me.prgFlashMemoryWrittingProgress = New System.Windows.Forms.ProgressBar()
        Me.lblTime = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.chkPlaySound = New System.Windows.Forms.CheckBox()
        Me.tmrLoad = New System.Windows.Forms.Timer(Me.components)
        Me.tmrErase = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'tmrCheckFinish
        '
        Me.tmrCheckFinish.Interval = 500
        '
        'prgFlashMemoryWrittingProgress
        '
        Me.prgFlashMemoryWrittingProgress.Location = New System.Drawing.Point(12, 21)
        Me.prgFlashMemoryWrittingProgress.Maximum = 8191
        Me.prgFlashMemoryWrittingProgress.Name = "prgFlashMemoryWrittingProgress"
        Me.prgFlashMemoryWrittingProgress.Size = New System.Drawing.Size(314, 23)
        Me.prgFlashMemoryWrittingProgress.TabIndex = 2
        '
        'lblTime
        '
        Me.lblTime.AutoSize = True
        Me.lblTime.Location = New System.Drawing.Point(46, 55)
        Me.lblTime.Name = "lblTime"
        Me.lblTime.Size = New System.Drawing.Size(35, 13)
        Me.lblTime.TabIndex = 9
        Me.lblTime.Text = "00:00"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 55)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(31, 13)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "زمان:"
        '
        'chkPlaySound
        '
        Me.chkPlaySound.AutoSize = True
        Me.chkPlaySound.Checked = True
        Me.chkPlaySound.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPlaySound.Location = New System.Drawing.Point(153, 54)
        Me.chkPlaySound.Name = "chkPlaySound"
        Me.chkPlaySound.Size = New System.Drawing.Size(173, 17)
        Me.chkPlaySound.TabIndex = 10
        Me.chkPlaySound.Text = "پخش هشدار صوتی پس از اتمام"
        Me.chkPlaySound.UseVisualStyleBackColor = True
        '
        'tmrLoad
        '
        Me.tmrLoad.Interval = 500
        '
        'frmWrtieToFlashMemory
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(339, 78)
        Me.Controls.Add(Me.chkPlaySound)
        Me.Controls.Add(Me.lblTime)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.prgFlashMemoryWrittingProgress)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmWrtieToFlashMemory"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.RightToLeftLayout = True
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "در حال پاک کردن حافظه دستگاه ..."
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tmrCheckFinish As System.Windows.Forms.Timer
    Friend WithEvents prgFlashMemoryWrittingProgress As System.Windows.Forms.ProgressBar
    Friend WithEvents lblTime As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents chkPlaySound As System.Windows.Forms.CheckBox
    Friend WithEvents tmrLoad As System.Windows.Forms.Timer
    Friend WithEvents tmrErase As System.Windows.Forms.Timer
End Class
