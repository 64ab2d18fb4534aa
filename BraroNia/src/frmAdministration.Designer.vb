<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmAdministration
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.tabAdministration = New System.Windows.Forms.TabControl()
        Me.tabAdministration_Hardware = New System.Windows.Forms.TabPage()
        Me.tabAdministration_Calibration = New System.Windows.Forms.TabPage()
        Me.tabAdministration_UserFunction = New System.Windows.Forms.TabPage()
        Me.tabAdministration_Firmware = New System.Windows.Forms.TabPage()
        Me.tabAdministration_Command = New System.Windows.Forms.TabPage()
        Me.tabAdministration_XML = New System.Windows.Forms.TabPage()
        Me.tabAdministration.SuspendLayout()
        Me.SuspendLayout()
        '
        'tabAdministration
        '
        Me.tabAdministration.Controls.Add(Me.tabAdministration_Hardware)
        Me.tabAdministration.Controls.Add(Me.tabAdministration_Calibration)
        Me.tabAdministration.Controls.Add(Me.tabAdministration_UserFunction)
        Me.tabAdministration.Controls.Add(Me.tabAdministration_Firmware)
        Me.tabAdministration.Controls.Add(Me.tabAdministration_Command)
        Me.tabAdministration.Controls.Add(Me.tabAdministration_XML)
        Me.tabAdministration.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.tabAdministration.Location = New System.Drawing.Point(12, 13)
        Me.tabAdministration.Name = "tabAdministration"
        Me.tabAdministration.SelectedIndex = 0
        Me.tabAdministration.Size = New System.Drawing.Size(501, 251)
        Me.tabAdministration.TabIndex = 0
        '
        'tabAdministration_Hardware
        '
        Me.tabAdministration_Hardware.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.tabAdministration_Hardware.Location = New System.Drawing.Point(4, 23)
        Me.tabAdministration_Hardware.Name = "tabAdministration_Hardware"
        Me.tabAdministration_Hardware.Padding = New System.Windows.Forms.Padding(3)
        Me.tabAdministration_Hardware.Size = New System.Drawing.Size(493, 224)
        Me.tabAdministration_Hardware.TabIndex = 0
        Me.tabAdministration_Hardware.Tag = "HARDWARE"
        Me.tabAdministration_Hardware.Text = "HARDWARE"
        Me.tabAdministration_Hardware.UseVisualStyleBackColor = True
        '
        'tabAdministration_Calibration
        '
        Me.tabAdministration_Calibration.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.tabAdministration_Calibration.Location = New System.Drawing.Point(4, 23)
        Me.tabAdministration_Calibration.Name = "tabAdministration_Calibration"
        Me.tabAdministration_Calibration.Padding = New System.Windows.Forms.Padding(3)
        Me.tabAdministration_Calibration.Size = New System.Drawing.Size(493, 224)
        Me.tabAdministration_Calibration.TabIndex = 1
        Me.tabAdministration_Calibration.Tag = "CALIBRATION"
        Me.tabAdministration_Calibration.Text = "CALIBRATION"
        Me.tabAdministration_Calibration.UseVisualStyleBackColor = True
        '
        'tabAdministration_UserFunction
        '
        Me.tabAdministration_UserFunction.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.tabAdministration_UserFunction.Location = New System.Drawing.Point(4, 23)
        Me.tabAdministration_UserFunction.Name = "tabAdministration_UserFunction"
        Me.tabAdministration_UserFunction.Size = New System.Drawing.Size(493, 224)
        Me.tabAdministration_UserFunction.TabIndex = 2
        Me.tabAdministration_UserFunction.Tag = "USER_FUNCTION"
        Me.tabAdministration_UserFunction.Text = "USER FUNCTION"
        Me.tabAdministration_UserFunction.UseVisualStyleBackColor = True
        '
        'tabAdministration_Firmware
        '
        Me.tabAdministration_Firmware.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.tabAdministration_Firmware.Location = New System.Drawing.Point(4, 23)
        Me.tabAdministration_Firmware.Name = "tabAdministration_Firmware"
        Me.tabAdministration_Firmware.Size = New System.Drawing.Size(493, 224)
        Me.tabAdministration_Firmware.TabIndex = 3
        Me.tabAdministration_Firmware.Tag = "FIRMWARE"
        Me.tabAdministration_Firmware.Text = "FIRMWARE"
        Me.tabAdministration_Firmware.UseVisualStyleBackColor = True
        '
        'tabAdministration_Command
        '
        Me.tabAdministration_Command.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.tabAdministration_Command.Location = New System.Drawing.Point(4, 23)
        Me.tabAdministration_Command.Name = "tabAdministration_Command"
        Me.tabAdministration_Command.Size = New System.Drawing.Size(493, 224)
        Me.tabAdministration_Command.TabIndex = 4
        Me.tabAdministration_Command.Tag = "COMMAND"
        Me.tabAdministration_Command.Text = "COMMAND"
        Me.tabAdministration_Command.UseVisualStyleBackColor = True
        '
        'tabAdministration_XML
        '
        Me.tabAdministration_XML.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.tabAdministration_XML.Location = New System.Drawing.Point(4, 23)
        Me.tabAdministration_XML.Name = "tabAdministration_XML"
        Me.tabAdministration_XML.Size = New System.Drawing.Size(493, 224)
        Me.tabAdministration_XML.TabIndex = 5
        Me.tabAdministration_XML.Tag = "XML"
        Me.tabAdministration_XML.Text = "XML"
        Me.tabAdministration_XML.UseVisualStyleBackColor = True
        '
        'frmAdministration
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(525, 277)
        Me.Controls.Add(Me.tabAdministration)
        Me.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAdministration"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "frmAdministration"
        Me.tabAdministration.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents tabAdministration As TabControl
    Friend WithEvents tabAdministration_Hardware As TabPage
    Friend WithEvents tabAdministration_Calibration As TabPage
    Friend WithEvents tabAdministration_UserFunction As TabPage
    Friend WithEvents tabAdministration_Firmware As TabPage
    Friend WithEvents tabAdministration_Command As TabPage
    Friend WithEvents tabAdministration_XML As TabPage
End Class
