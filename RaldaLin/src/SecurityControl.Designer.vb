<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SecurityControl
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblStatus = New System.Windows.Forms.Label
        Me.ImgLevel6 = New System.Windows.Forms.PictureBox
        Me.ImgLevel5 = New System.Windows.Forms.PictureBox
        Me.ImgLevel4 = New System.Windows.Forms.PictureBox
        Me.ImgLevel3 = New System.Windows.Forms.PictureBox
        Me.ImgLevel2 = New System.Windows.Forms.PictureBox
        Me.ImgLevel1 = New System.Windows.Forms.PictureBox
        CType(Me.ImgLevel6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgLevel5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgLevel4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgLevel3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgLevel2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgLevel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblStatus
        '
        Me.lblStatus.AutoSize = True
        Me.lblStatus.Location = New System.Drawing.Point(28, 37)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(39, 13)
        Me.lblStatus.TabIndex = 13
        Me.lblStatus.Text = "Label1"
        '
        'ImgLevel6
        '
        Me.ImgLevel6.Image = Global.RaldaLin.My.Resources.Resources.level6
        Me.ImgLevel6.Location = New System.Drawing.Point(0, 2)
        Me.ImgLevel6.Name = "ImgLevel6"
        Me.ImgLevel6.Size = New System.Drawing.Size(107, 32)
        Me.ImgLevel6.TabIndex = 12
        Me.ImgLevel6.TabStop = False
        Me.ImgLevel6.Visible = False
        '
        'ImgLevel5
        '
        Me.ImgLevel5.Image = Global.RaldaLin.My.Resources.Resources.level5
        Me.ImgLevel5.Location = New System.Drawing.Point(0, 2)
        Me.ImgLevel5.Name = "ImgLevel5"
        Me.ImgLevel5.Size = New System.Drawing.Size(107, 32)
        Me.ImgLevel5.TabIndex = 11
        Me.ImgLevel5.TabStop = False
        Me.ImgLevel5.Visible = False
        '
        'ImgLevel4
        '
        Me.ImgLevel4.Image = Global.RaldaLin.My.Resources.Resources.level4
        Me.ImgLevel4.Location = New System.Drawing.Point(0, 2)
        Me.ImgLevel4.Name = "ImgLevel4"
        Me.ImgLevel4.Size = New System.Drawing.Size(107, 32)
        Me.ImgLevel4.TabIndex = 10
        Me.ImgLevel4.TabStop = False
        Me.ImgLevel4.Visible = False
        '
        'ImgLevel3
        '
        Me.ImgLevel3.Image = Global.RaldaLin.My.Resources.Resources.level3
        Me.ImgLevel3.Location = New System.Drawing.Point(0, 2)
        Me.ImgLevel3.Name = "ImgLevel3"
        Me.ImgLevel3.Size = New System.Drawing.Size(107, 32)
        Me.ImgLevel3.TabIndex = 9
        Me.ImgLevel3.TabStop = False
        Me.ImgLevel3.Visible = False
        '
        'ImgLevel2
        '
        Me.ImgLevel2.Image = Global.RaldaLin.My.Resources.Resources.level2
        Me.ImgLevel2.Location = New System.Drawing.Point(0, 2)
        Me.ImgLevel2.Name = "ImgLevel2"
        Me.ImgLevel2.Size = New System.Drawing.Size(107, 32)
        Me.ImgLevel2.TabIndex = 8
        Me.ImgLevel2.TabStop = False
        Me.ImgLevel2.Visible = False
        '
        'ImgLevel1
        '
        Me.ImgLevel1.Image = Global.RaldaLin.My.Resources.Resources.level1
        Me.ImgLevel1.Location = New System.Drawing.Point(0, 2)
        Me.ImgLevel1.Name = "ImgLevel1"
        Me.ImgLevel1.Size = New System.Drawing.Size(107, 32)
        Me.ImgLevel1.TabIndex = 7
        Me.ImgLevel1.TabStop = False
        '
        'SecurityControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.lblStatus)
        Me.Controls.Add(Me.ImgLevel6)
        Me.Controls.Add(Me.ImgLevel5)
        Me.Controls.Add(Me.ImgLevel4)
        Me.Controls.Add(Me.ImgLevel3)
        Me.Controls.Add(Me.ImgLevel2)
        Me.Controls.Add(Me.ImgLevel1)
        Me.Name = "SecurityControl"
        Me.Size = New System.Drawing.Size(110, 51)
        CType(Me.ImgLevel6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgLevel5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgLevel4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgLevel3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgLevel2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgLevel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents ImgLevel6 As System.Windows.Forms.PictureBox
    Friend WithEvents ImgLevel5 As System.Windows.Forms.PictureBox
    Friend WithEvents ImgLevel4 As System.Windows.Forms.PictureBox
    Friend WithEvents ImgLevel3 As System.Windows.Forms.PictureBox
    Friend WithEvents ImgLevel2 As System.Windows.Forms.PictureBox
    Friend WithEvents ImgLevel1 As System.Windows.Forms.PictureBox

End Class
