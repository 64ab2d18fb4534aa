<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDownload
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
        Me.gboxDownload = New System.Windows.Forms.GroupBox()
        Me.gboxDownloadUpdateProgress = New System.Windows.Forms.GroupBox()
        Me.lblDownloadUpdateProgress_Value = New System.Windows.Forms.Label()
        Me.lblDownloadUpdateProgress_Type = New System.Windows.Forms.Label()
        Me.pbarUpdateProgress = New System.Windows.Forms.ProgressBar()
        Me.gboxDownloadOption = New System.Windows.Forms.GroupBox()
        Me.rbtnDownloadSetup = New System.Windows.Forms.RadioButton()
        Me.rbtnDownloadEXE = New System.Windows.Forms.RadioButton()
        Me.btnDownloadCancel = New System.Windows.Forms.Button()
        Me.btnDownloadOK = New System.Windows.Forms.Button()
        Me.lblVersionUpdate = New System.Windows.Forms.Label()
        Me.lblVersionCurrent = New System.Windows.Forms.Label()
        Me.lblVersionUpdateInfo = New System.Windows.Forms.Label()
        Me.lblVersionCurrentInfo = New System.Windows.Forms.Label()
        Me.gboxDownload.SuspendLayout()
        Me.gboxDownloadUpdateProgress.SuspendLayout()
        Me.gboxDownloadOption.SuspendLayout()
        Me.SuspendLayout()
        '
        'gboxDownload
        '
        Me.gboxDownload.Controls.Add(Me.gboxDownloadUpdateProgress)
        Me.gboxDownload.Controls.Add(Me.gboxDownloadOption)
        Me.gboxDownload.Controls.Add(Me.btnDownloadCancel)
        Me.gboxDownload.Controls.Add(Me.btnDownloadOK)
        Me.gboxDownload.Controls.Add(Me.lblVersionUpdate)
        Me.gboxDownload.Controls.Add(Me.lblVersionCurrent)
        Me.gboxDownload.Controls.Add(Me.lblVersionUpdateInfo)
        Me.gboxDownload.Controls.Add(Me.lblVersionCurrentInfo)
        Me.gboxDownload.Location = New System.Drawing.Point(5, 5)
        Me.gboxDownload.Name = "gboxDownload"
        Me.gboxDownload.Size = New System.Drawing.Size(190, 210)
        Me.gboxDownload.TabIndex = 0
        Me.gboxDownload.TabStop = False
        Me.gboxDownload.Text = "Download Options"
        '
        'gboxDownloadUpdateProgress
        '
        Me.gboxDownloadUpdateProgress.Controls.Add(Me.lblDownloadUpdateProgress_Value)
        Me.gboxDownloadUpdateProgress.Controls.Add(Me.lblDownloadUpdateProgress_Type)
        Me.gboxDownloadUpdateProgress.Controls.Add(Me.pbarUpdateProgress)
        Me.gboxDownloadUpdateProgress.Location = New System.Drawing.Point(7, 127)
        Me.gboxDownloadUpdateProgress.Name = "gboxDownloadUpdateProgress"
        Me.gboxDownloadUpdateProgress.Size = New System.Drawing.Size(177, 50)
        Me.gboxDownloadUpdateProgress.TabIndex = 0
        Me.gboxDownloadUpdateProgress.TabStop = False
        '
        'lblDownloadUpdateProgress_Value
        '
        Me.lblDownloadUpdateProgress_Value.BackColor = System.Drawing.Color.Transparent
        Me.lblDownloadUpdateProgress_Value.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDownloadUpdateProgress_Value.Location = New System.Drawing.Point(113, 10)
        Me.lblDownloadUpdateProgress_Value.Name = "lblDownloadUpdateProgress_Value"
        Me.lblDownloadUpdateProgress_Value.Size = New System.Drawing.Size(58, 22)
        Me.lblDownloadUpdateProgress_Value.TabIndex = 0
        Me.lblDownloadUpdateProgress_Value.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDownloadUpdateProgress_Type
        '
        Me.lblDownloadUpdateProgress_Type.BackColor = System.Drawing.Color.Transparent
        Me.lblDownloadUpdateProgress_Type.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDownloadUpdateProgress_Type.Location = New System.Drawing.Point(6, 10)
        Me.lblDownloadUpdateProgress_Type.Name = "lblDownloadUpdateProgress_Type"
        Me.lblDownloadUpdateProgress_Type.Size = New System.Drawing.Size(101, 22)
        Me.lblDownloadUpdateProgress_Type.TabIndex = 0
        Me.lblDownloadUpdateProgress_Type.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pbarUpdateProgress
        '
        Me.pbarUpdateProgress.Location = New System.Drawing.Point(6, 33)
        Me.pbarUpdateProgress.Name = "pbarUpdateProgress"
        Me.pbarUpdateProgress.Size = New System.Drawing.Size(165, 10)
        Me.pbarUpdateProgress.TabIndex = 0
        '
        'gboxDownloadOption
        '
        Me.gboxDownloadOption.Controls.Add(Me.rbtnDownloadSetup)
        Me.gboxDownloadOption.Controls.Add(Me.rbtnDownloadEXE)
        Me.gboxDownloadOption.Location = New System.Drawing.Point(7, 69)
        Me.gboxDownloadOption.Name = "gboxDownloadOption"
        Me.gboxDownloadOption.Size = New System.Drawing.Size(177, 55)
        Me.gboxDownloadOption.TabIndex = 0
        Me.gboxDownloadOption.TabStop = False
        '
        'rbtnDownloadSetup
        '
        Me.rbtnDownloadSetup.AutoSize = True
        Me.rbtnDownloadSetup.Checked = True
        Me.rbtnDownloadSetup.Location = New System.Drawing.Point(6, 10)
        Me.rbtnDownloadSetup.Name = "rbtnDownloadSetup"
        Me.rbtnDownloadSetup.Size = New System.Drawing.Size(121, 18)
        Me.rbtnDownloadSetup.TabIndex = 0
        Me.rbtnDownloadSetup.TabStop = True
        Me.rbtnDownloadSetup.Text = "update whole setup"
        Me.rbtnDownloadSetup.UseVisualStyleBackColor = True
        '
        'rbtnDownloadEXE
        '
        Me.rbtnDownloadEXE.AutoSize = True
        Me.rbtnDownloadEXE.Location = New System.Drawing.Point(6, 34)
        Me.rbtnDownloadEXE.Name = "rbtnDownloadEXE"
        Me.rbtnDownloadEXE.Size = New System.Drawing.Size(120, 18)
        Me.rbtnDownloadEXE.TabIndex = 0
        Me.rbtnDownloadEXE.Text = "update only EXE file"
        Me.rbtnDownloadEXE.UseVisualStyleBackColor = True
        '
        'btnDownloadCancel
        '
        Me.btnDownloadCancel.AccessibleDescription = ""
        Me.btnDownloadCancel.Location = New System.Drawing.Point(124, 182)
        Me.btnDownloadCancel.Name = "btnDownloadCancel"
        Me.btnDownloadCancel.Size = New System.Drawing.Size(60, 22)
        Me.btnDownloadCancel.TabIndex = 0
        Me.btnDownloadCancel.Tag = ""
        Me.btnDownloadCancel.Text = "Cancel"
        Me.btnDownloadCancel.UseVisualStyleBackColor = True
        '
        'btnDownloadOK
        '
        Me.btnDownloadOK.AccessibleDescription = ""
        Me.btnDownloadOK.Location = New System.Drawing.Point(7, 182)
        Me.btnDownloadOK.Name = "btnDownloadOK"
        Me.btnDownloadOK.Size = New System.Drawing.Size(60, 22)
        Me.btnDownloadOK.TabIndex = 0
        Me.btnDownloadOK.Tag = ""
        Me.btnDownloadOK.Text = "OK"
        Me.btnDownloadOK.UseVisualStyleBackColor = True
        '
        'lblVersionUpdate
        '
        Me.lblVersionUpdate.BackColor = System.Drawing.Color.White
        Me.lblVersionUpdate.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblVersionUpdate.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold)
        Me.lblVersionUpdate.Location = New System.Drawing.Point(117, 45)
        Me.lblVersionUpdate.Name = "lblVersionUpdate"
        Me.lblVersionUpdate.Size = New System.Drawing.Size(66, 20)
        Me.lblVersionUpdate.TabIndex = 0
        Me.lblVersionUpdate.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblVersionCurrent
        '
        Me.lblVersionCurrent.BackColor = System.Drawing.Color.White
        Me.lblVersionCurrent.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblVersionCurrent.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold)
        Me.lblVersionCurrent.Location = New System.Drawing.Point(117, 23)
        Me.lblVersionCurrent.Name = "lblVersionCurrent"
        Me.lblVersionCurrent.Size = New System.Drawing.Size(66, 20)
        Me.lblVersionCurrent.TabIndex = 0
        Me.lblVersionCurrent.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblVersionUpdateInfo
        '
        Me.lblVersionUpdateInfo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblVersionUpdateInfo.Location = New System.Drawing.Point(7, 44)
        Me.lblVersionUpdateInfo.Name = "lblVersionUpdateInfo"
        Me.lblVersionUpdateInfo.Size = New System.Drawing.Size(177, 22)
        Me.lblVersionUpdateInfo.TabIndex = 0
        Me.lblVersionUpdateInfo.Text = "Update version :"
        Me.lblVersionUpdateInfo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblVersionCurrentInfo
        '
        Me.lblVersionCurrentInfo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblVersionCurrentInfo.Location = New System.Drawing.Point(7, 22)
        Me.lblVersionCurrentInfo.Name = "lblVersionCurrentInfo"
        Me.lblVersionCurrentInfo.Size = New System.Drawing.Size(177, 22)
        Me.lblVersionCurrentInfo.TabIndex = 0
        Me.lblVersionCurrentInfo.Text = "Current version :"
        Me.lblVersionCurrentInfo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmDownload
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(200, 217)
        Me.Controls.Add(Me.gboxDownload)
        Me.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDownload"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Update"
        Me.gboxDownload.ResumeLayout(False)
        Me.gboxDownloadUpdateProgress.ResumeLayout(False)
        Me.gboxDownloadOption.ResumeLayout(False)
        Me.gboxDownloadOption.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gboxDownload As System.Windows.Forms.GroupBox
    Friend WithEvents lblVersionCurrentInfo As System.Windows.Forms.Label
    Friend WithEvents lblVersionUpdateInfo As System.Windows.Forms.Label
    Friend WithEvents lblVersionUpdate As System.Windows.Forms.Label
    Friend WithEvents lblVersionCurrent As System.Windows.Forms.Label
    Friend WithEvents btnDownloadCancel As System.Windows.Forms.Button
    Friend WithEvents btnDownloadOK As System.Windows.Forms.Button
    Friend WithEvents gboxDownloadOption As System.Windows.Forms.GroupBox
    Friend WithEvents rbtnDownloadSetup As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnDownloadEXE As System.Windows.Forms.RadioButton

    Friend WithEvents pbarUpdateProgress As System.Windows.Forms.ProgressBar
    Friend WithEvents gboxDownloadUpdateProgress As System.Windows.Forms.GroupBox
    Friend WithEvents lblDownloadUpdateProgress_Value As System.Windows.Forms.Label
    Friend WithEvents lblDownloadUpdateProgress_Type As System.Windows.Forms.Label


End Class
