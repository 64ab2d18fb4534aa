''' <summary>
''' SETTING > DEFAULT FILES: hosts gboxConfiguration, which prFormCreate fills.
''' </summary>
Public Class frmConfiguration
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sets up a non-resizable dialog with a 620 by 200 pixel client area, centred on its parent
    ''' and kept off the taskbar; this constructor adds no controls.
    ''' </summary>
    Public Sub New()
        Me.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.ClientSize = New System.Drawing.Size(620, 200)
    End Sub

End Class
