<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SevenSegment
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.pic7Segment = New System.Windows.Forms.PictureBox
        CType(Me.pic7Segment, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pic7Segment
        '
        Me.pic7Segment.Location = New System.Drawing.Point(0, 0)
        Me.pic7Segment.Name = "pic7Segment"
        Me.pic7Segment.Size = New System.Drawing.Size(114, 152)
        Me.pic7Segment.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pic7Segment.TabIndex = 28
        Me.pic7Segment.TabStop = False
        '
        'SevenSegment
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.pic7Segment)
        Me.Name = "SevenSegment"
        Me.Size = New System.Drawing.Size(114, 152)
        CType(Me.pic7Segment, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pic7Segment As System.Windows.Forms.PictureBox

End Class
