''' <summary>
''' ABOUT: the application name and version.
''' </summary>
Public Class frmAbout
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds a small fixed dialog entirely in code. The constructor sets the form style and places
    ''' one label and one OK button. Load then fills their text from settings, assembly info and the
    ''' language resource. Clicking the button closes the form.
    ''' </summary>
    Private lblAbout As New Label
    Private WithEvents btnAboutOK As New Button

    Public Sub New()
        Me.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.ClientSize = New System.Drawing.Size(300, 110)
        lblAbout.Name = "lblAbout"
        lblAbout.SetBounds(12, 12, 276, 50)
        btnAboutOK.Name = "btnAboutOK"
        btnAboutOK.SetBounds(213, 75, 75, 23)
        ' Setting AcceptButton makes Enter act as the OK button, so Enter also closes the dialog.
        Me.AcceptButton = btnAboutOK
        Me.Controls.Add(lblAbout)
        Me.Controls.Add(btnAboutOK)
    End Sub

    Private Sub frmAbout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The title comes from settings, while the label shows the assembly's product name.
        Me.Text = My.Settings.cnstApplicationName
        lblAbout.Text = My.Application.Info.ProductName & vbNewLine & Application.ProductVersion
        btnAboutOK.Text = My.Resources.resLanguageResource.Form_button_OK
    End Sub

    Private Sub btnAboutOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAboutOK.Click
        Me.Close()
    End Sub

End Class
