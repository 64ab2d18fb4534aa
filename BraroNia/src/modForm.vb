' Builds Windows Forms controls at run time by configuring a control instance the caller has
' already constructed and attaching it to a container. Every routine follows the same path: set
' name, position, a fresh regular-style font, size, text and colours inside a With block, stamp a
' short kind string into Tag, then call Controls.Add on the late-bound container. Because the add
' comes last, a property setter that throws leaves the control detached. The Catch reports through
' prError_Information and prError_Message instead of rethrowing, so callers get no signal that the
' control was not added. No state is shared between routines; each depends only on its arguments.
Imports System.Math
Imports System.Security.Cryptography
Imports System.Windows.Forms.DataVisualization.Charting
Imports Ionic.Zip
Imports WinSCP
Imports BraroNia.modProcFunc
Imports BraroNia.modProcStr

Partial Module modForm

#Region "prForm_Create_ ..."

    ''' <summary>
    ''' The caller must construct the GroupBox; this routine only configures it. oObjectPosition is
    ''' typed Object, so Controls.Add is bound at run time: any container exposing a Controls
    ''' collection works, such as a Form, Panel, GroupBox or TabPage. A container without one
    ''' throws, and the error lands in the Catch.
    ''' </summary>
    Public Sub prForm_GroupBox_Create(ByVal oObjectPosition As Object, ByVal oObject As GroupBox, ByVal sName As String, ByVal sText As String, ByVal iSizeX As UInt16, ByVal iSizeY As UInt16, ByVal iLocationX As UInt16, ByVal iLocationY As UInt16, ByVal iFontSize As Byte, ByVal cForeColor As Color, ByVal cBackColor As Color)

        Try
            With oObject
                .Name = sName
                ' UInt16 coordinates widen to Integer, so locations range from 0 to 65535 and a
                ' control can never be placed at a negative offset from its container's origin.
                .Location = New Point(iLocationX, iLocationY)
                ' Builds a new font from the control's current family at iFontSize points,
                ' dropping any bold or italic; for example, iFontSize 9 gives a 9-point regular
                ' face. A size of 0 makes the Font constructor throw, so the control is never
                ' added.
                .Font = New Font(oObject.Font.FontFamily, iFontSize, FontStyle.Regular) 'TAG
                .Size = New Size(iSizeX, iSizeY)
                ' TabIndex 0 with TabStop False keeps the control out of keyboard Tab navigation,
                ' so tab order among generated controls is not managed here.
                .TabIndex = 0
                .TabStop = False
                .Text = sText
                ' Each kind gets its own short Tag string (gbox, pan, txt, lbl, btn and so on),
                ' which lets code walking a Controls collection tell generated controls apart by
                ' kind.
                .Tag = "gbox" 'TAG
                .Visible = True
                .ForeColor = cForeColor
                .BackColor = cBackColor
            End With

            ' Added last so the control only appears once fully configured. If the control already
            ' sits in another container, Windows Forms moves it here rather than duplicating it.
            oObjectPosition.Controls.Add(oObject)

        Catch ex As Exception
            prError_Information()
            ' Message and stack trace are joined with no separator; the label string names the
            ' routine in the error report.
            prError_Message("modProcFunc - prForm_GroupBox_Create", ex.Message + ex.StackTrace)
        End Try

    End Sub

    ''' <summary>
    ''' Same sequence as the GroupBox routine plus a BorderStyle. A Panel does not paint its Text,
    ''' so sText only sets the property.
    ''' </summary>
    Public Sub prForm_Panel_Create(ByVal oObjectPosition As Object, ByVal oObject As Panel, ByVal sName As String, ByVal sText As String, ByVal iSizeX As UInt16, ByVal iSizeY As UInt16, ByVal iLocationX As UInt16, ByVal iLocationY As UInt16, ByVal iFontSize As Byte, ByVal cForeColor As Color, ByVal cBackColor As Color, ByVal sBorder As BorderStyle)

        Try
            With oObject
                .Name = sName
                .Location = New Point(iLocationX, iLocationY)
                .Font = New Font(oObject.Font.FontFamily, iFontSize, FontStyle.Regular) 'TAG
                .Size = New Size(iSizeX, iSizeY)
                .TabIndex = 0
                .TabStop = False
                .Text = sText
                .Tag = "pan" 'TAG
                .Visible = True
                .ForeColor = cForeColor
                .BackColor = cBackColor
                .BorderStyle = sBorder
            End With

            oObjectPosition.Controls.Add(oObject)

        Catch ex As Exception
            prError_Information()
            prError_Message("modProcFunc - prForm_Panel_Create", ex.Message + ex.StackTrace)
        End Try

    End Sub

    ''' <summary>
    ''' Takes a HorizontalAlignment for TextAlign, unlike the label-style routines that use
    ''' ContentAlignment, because a TextBox aligns text only along the line.
    ''' </summary>
    Public Sub prForm_TextBox_Create(ByVal oObjectPosition As Object, ByVal oObject As TextBox, ByVal sName As String, ByVal sText As String, ByVal iSizeX As UInt16, ByVal iSizeY As UInt16, ByVal iLocationX As UInt16, ByVal iLocationY As UInt16, ByVal iFontSize As Byte, ByVal cForeColor As Color, ByVal cBackColor As Color, ByVal sTextAlign As HorizontalAlignment, ByVal sBorder As BorderStyle)

        Try
            With oObject
                .Name = sName
                .Location = New Point(iLocationX, iLocationY)
                .Font = New Font(oObject.Font.FontFamily, iFontSize, FontStyle.Regular) 'TAG
                ' A single-line TextBox sizes its own height from the font, so iSizeY has full
                ' effect only when Multiline is true.
                .Size = New Size(iSizeX, iSizeY)
                .BorderStyle = sBorder
                .TabIndex = 0
                .TabStop = False
                .Text = sText
                .TextAlign = sTextAlign
                .Tag = "txt" 'TAG
                .Visible = True
                .ForeColor = cForeColor
                .BackColor = cBackColor
            End With

            oObjectPosition.Controls.Add(oObject)

        Catch ex As Exception
            prError_Information()
            prError_Message("modProcFunc - prForm_TextBox_Create", ex.Message + ex.StackTrace)
        End Try

    End Sub

    ''' <summary>
    ''' Has no alignment parameter, since RichTextBox alignment is set per paragraph through
    ''' SelectionAlignment rather than a control-wide TextAlign.
    ''' </summary>
    Public Sub prForm_RichTextBox_Create(ByVal oObjectPosition As Object, ByVal oObject As RichTextBox, ByVal sName As String, ByVal sText As String, ByVal iSizeX As UInt16, ByVal iSizeY As UInt16, ByVal iLocationX As UInt16, ByVal iLocationY As UInt16, ByVal iFontSize As Byte, ByVal cForeColor As Color, ByVal cBackColor As Color, ByVal sBorder As BorderStyle)

        Try
            With oObject
                .Name = sName
                .Location = New Point(iLocationX, iLocationY)
                .Font = New Font(oObject.Font.FontFamily, iFontSize, FontStyle.Regular) 'TAG
                .Size = New Size(iSizeX, iSizeY)
                .BorderStyle = sBorder
                .TabIndex = 0
                .TabStop = False
                .Text = sText
                .Tag = "richtxt" 'TAG
                .Visible = True
                .ForeColor = cForeColor
                .BackColor = cBackColor
            End With

            oObjectPosition.Controls.Add(oObject)

        Catch ex As Exception
            prError_Information()
            prError_Message("modProcFunc - prForm_RichTextBox_Create", ex.Message + ex.StackTrace)
        End Try

    End Sub

    Public Sub prForm_Label_Create(ByVal oObjectPosition As Object, ByVal oObject As Label, ByVal sName As String, ByVal sText As String, ByVal iSizeX As UInt16, ByVal iSizeY As UInt16, ByVal iLocationX As UInt16, ByVal iLocationY As UInt16, ByVal iFontSize As Byte, ByVal cForeColor As Color, ByVal cBackColor As Color, ByVal sTextAlign As ContentAlignment, ByVal sBorder As BorderStyle)

        Try
            With oObject
                .Name = sName
                ' AutoSize is switched off before Size is assigned, so the label keeps the given
                ' box instead of resizing to its text. TextAlign then places text within that box;
                ' for example, MiddleCenter in a 100x20 label centres it in that area.
                .AutoSize = False
                .Location = New Point(iLocationX, iLocationY)
                .Font = New Font(oObject.Font.FontFamily, iFontSize, FontStyle.Regular) 'TAG
                .Size = New Size(iSizeX, iSizeY)
                .BorderStyle = sBorder
                .TabIndex = 0
                .TabStop = False
                .Text = sText
                .TextAlign = sTextAlign
                .Tag = "lbl" 'TAG
                .Visible = True
                .ForeColor = cForeColor
                .BackColor = cBackColor
            End With

            oObjectPosition.Controls.Add(oObject)

        Catch ex As Exception
            prError_Information()
            prError_Message("modProcFunc - prForm_Label_Create", ex.Message + ex.StackTrace)
        End Try

    End Sub

    ''' <summary>
    ''' Button has no BorderStyle property, so unlike the label routine there is no border
    ''' parameter. TextAlign positions the caption within the fixed size because AutoSize is off.
    ''' </summary>
    Public Sub prForm_Button_Create(ByVal oObjectPosition As Object, ByVal oObject As Button, ByVal sName As String, ByVal sText As String, ByVal iSizeX As UInt16, ByVal iSizeY As UInt16, ByVal iLocationX As UInt16, ByVal iLocationY As UInt16, ByVal iFontSize As Byte, ByVal cForeColor As Color, ByVal cBackColor As Color, ByVal sTextAlign As ContentAlignment)

        Try
            With oObject
                .Name = sName
                .AutoSize = False
                .Location = New Point(iLocationX, iLocationY)
                .Font = New Font(oObject.Font.FontFamily, iFontSize, FontStyle.Regular) 'TAG
                .Size = New Size(iSizeX, iSizeY)
                .TabIndex = 0
                .TabStop = False
                .Text = sText
                .TextAlign = sTextAlign
                .Tag = "btn" 'TAG
                .Visible = True
                .ForeColor = cForeColor
                .BackColor = cBackColor
            End With

            oObjectPosition.Controls.Add(oObject)

        Catch ex As Exception
            prError_Information()
            prError_Message("modProcFunc - prForm_Button_Create", ex.Message + ex.StackTrace)
        End Try

    End Sub

    ''' <summary>
    ''' Takes no text parameter because a DropDownList shows only the selected item.
    ''' </summary>
    Public Sub prForm_ComboBox_Create(ByVal oObjectPosition As Object, ByVal oObject As ComboBox, ByVal sName As String, ByVal iSizeX As UInt16, ByVal iSizeY As UInt16, ByVal iLocationX As UInt16, ByVal iLocationY As UInt16, ByVal iFontSize As Byte, ByVal cForeColor As Color, ByVal cBackColor As Color)

        Try
            With oObject
                .Name = sName
                .AutoSize = False
                .Location = New Point(iLocationX, iLocationY)
                .Font = New Font(oObject.Font.FontFamily, iFontSize, FontStyle.Regular) 'TAG
                .Size = New Size(iSizeX, iSizeY)
                ' DropDownList blocks typing, so a value can only come from Items, which this
                ' routine does not touch.
                .DropDownStyle = ComboBoxStyle.DropDownList
                ' Up to 10 entries show when the list opens; longer lists scroll.
                .MaxDropDownItems = 10
                .TabIndex = 0
                .TabStop = False
                ' On a DropDownList an empty Text means no item is shown as selected.
                .Text = ""
                .Tag = "cbox" 'TAG
                .Visible = True
                .ForeColor = cForeColor
                .BackColor = cBackColor
            End With

            oObjectPosition.Controls.Add(oObject)

        Catch ex As Exception
            prError_Information()
            prError_Message("modProcFunc - prForm_ComboBox_Create", ex.Message + ex.StackTrace)
        End Try

    End Sub

    ''' <summary>
    ''' Minimum, Maximum and Increment are not set here and keep whatever the control already holds.
    ''' </summary>
    Public Sub prForm_NumericUpDown_Create(ByVal oObjectPosition As Object, ByVal oObject As NumericUpDown, ByVal sName As String, ByVal iSizeX As UInt16, ByVal iSizeY As UInt16, ByVal iLocationX As UInt16, ByVal iLocationY As UInt16, ByVal iFontSize As Byte, ByVal cForeColor As Color, ByVal cBackColor As Color, ByVal iDecimalPlaces As UInt16, ByVal sTextAlign As HorizontalAlignment)

        Try
            With oObject
                .Name = sName
                .AutoSize = False
                .Location = New Point(iLocationX, iLocationY)
                .Font = New Font(oObject.Font.FontFamily, iFontSize, FontStyle.Regular) 'TAG
                .Size = New Size(iSizeX, iSizeY)
                .TabIndex = 0
                .TabStop = False
                .Text = ""
                .TextAlign = sTextAlign
                ' DecimalPlaces accepts only 0 to 99. A larger UInt16 throws, the Catch reports
                ' it, and the control is not added.
                .DecimalPlaces = iDecimalPlaces
                .Tag = "numupdwn" 'TAG
                .Visible = True
                .ForeColor = cForeColor
                .BackColor = cBackColor
            End With

            oObjectPosition.Controls.Add(oObject)

        Catch ex As Exception
            prError_Information()
            prError_Message("modProcFunc - prForm_NumericUpDown_Create", ex.Message + ex.StackTrace)
        End Try

    End Sub

    ''' <summary>
    ''' With AutoSize off, sText is clipped when it is wider than iSizeX. TextAlign positions the
    ''' caption beside the box within that area, and Checked is left as the caller set it.
    ''' </summary>
    Public Sub prForm_CheckBox_Create(ByVal oObjectPosition As Object, ByVal oObject As CheckBox, ByVal sName As String, ByVal sText As String, ByVal iSizeX As UInt16, ByVal iSizeY As UInt16, ByVal iLocationX As UInt16, ByVal iLocationY As UInt16, ByVal iFontSize As Byte, ByVal cForeColor As Color, ByVal cBackColor As Color, ByVal sTextAlign As ContentAlignment)

        Try
            With oObject
                .Name = sName
                .AutoSize = False
                .Location = New Point(iLocationX, iLocationY)
                .Font = New Font(oObject.Font.FontFamily, iFontSize, FontStyle.Regular) 'TAG
                .Size = New Size(iSizeX, iSizeY)
                .TabIndex = 0
                .TabStop = False
                .Text = sText
                .TextAlign = sTextAlign
                .Tag = "chkbox" 'TAG
                .Visible = True
                .ForeColor = cForeColor
                .BackColor = cBackColor
            End With

            oObjectPosition.Controls.Add(oObject)

        Catch ex As Exception
            prError_Information()
            prError_Message("modProcFunc - prForm_CheckBox_Create", ex.Message + ex.StackTrace)
        End Try

    End Sub

    ''' <summary>
    ''' RadioButtons added to the same container form one exclusive group, so the choice of
    ''' oObjectPosition decides which buttons uncheck each other.
    ''' </summary>
    Public Sub prForm_RadioButton_Create(ByVal oObjectPosition As Object, ByVal oObject As RadioButton, ByVal sName As String, ByVal sText As String, ByVal iSizeX As UInt16, ByVal iSizeY As UInt16, ByVal iLocationX As UInt16, ByVal iLocationY As UInt16, ByVal iFontSize As Byte, ByVal cForeColor As Color, ByVal cBackColor As Color, ByVal sTextAlign As ContentAlignment)

        Try
            With oObject
                .Name = sName
                .AutoSize = False
                .Location = New Point(iLocationX, iLocationY)
                .Font = New Font(oObject.Font.FontFamily, iFontSize, FontStyle.Regular) 'TAG
                .Size = New Size(iSizeX, iSizeY)
                .TabIndex = 0
                .TabStop = False
                .Text = sText
                .TextAlign = sTextAlign
                .Tag = "rbtn" 'TAG
                .Visible = True
                .ForeColor = cForeColor
                .BackColor = cBackColor
            End With

            oObjectPosition.Controls.Add(oObject)

        Catch ex As Exception
            prError_Information()
            prError_Message("modProcFunc - prForm_RadioButton_Create", ex.Message + ex.StackTrace)
        End Try

    End Sub

    Public Sub prForm_ScrollBarHorizontal_Create(ByVal oObjectPosition As Object, ByVal oObject As HScrollBar, ByVal sName As String, ByVal iSizeX As UInt16, ByVal iSizeY As UInt16, ByVal iLocationX As UInt16, ByVal iLocationY As UInt16, ByVal iFontSize As Byte, ByVal cForeColor As Color, ByVal cBackColor As Color, ByVal sTextAlign As ContentAlignment)

        Try
            With oObject
                .Name = sName
                .AutoSize = False
                .Location = New Point(iLocationX, iLocationY)
                .Font = New Font(oObject.Font.FontFamily, iFontSize, FontStyle.Regular) 'TAG
                .Size = New Size(iSizeX, iSizeY)
                .TabIndex = 0
                .TabStop = False
                ' Both steps are 1, so arrow clicks and track clicks each move Value by one. The
                ' highest value a user can reach is Maximum - LargeChange + 1, so a LargeChange of
                ' 1 makes Maximum itself reachable: with the default Maximum of 100, 100 - 1 + 1 =
                ' 100.
                .SmallChange = 1
                .LargeChange = 1
                .Tag = "sbar" 'TAG
                .Visible = True
                .ForeColor = cForeColor
                .BackColor = cBackColor
            End With

            oObjectPosition.Controls.Add(oObject)

        Catch ex As Exception
            prError_Information()
            prError_Message("modProcFunc - prForm_ScrollBarHorizontal_Create", ex.Message + ex.StackTrace)
        End Try

    End Sub

    Public Sub prForm_TrackBar_Create(ByVal oObjectPosition As Object, ByVal oObject As TrackBar, ByVal sName As String, ByVal iSizeX As UInt16, ByVal iSizeY As UInt16, ByVal iLocationX As UInt16, ByVal iLocationY As UInt16, ByVal iFontSize As Byte, ByVal cForeColor As Color, ByVal cBackColor As Color, ByVal sTextAlign As ContentAlignment)

        Try
            With oObject
                .Name = sName
                ' With AutoSize off, the TrackBar keeps iSizeY instead of fixing its own height
                ' for its orientation.
                .AutoSize = False
                .Location = New Point(iLocationX, iLocationY)
                .Font = New Font(oObject.Font.FontFamily, iFontSize, FontStyle.Regular) 'TAG
                .Size = New Size(iSizeX, iSizeY)
                .TabIndex = 0
                .TabStop = False
                ' Arrow keys (SmallChange) and PageUp, PageDown or clicks beside the slider
                ' (LargeChange) all move one tick. Minimum and Maximum stay as the control already
                ' has them, so the caller sets the range.
                .SmallChange = 1
                .LargeChange = 1
                .Tag = "tbar" 'TAG
                .Visible = True
                .ForeColor = cForeColor
                .BackColor = cBackColor
            End With

            oObjectPosition.Controls.Add(oObject)

        Catch ex As Exception
            prError_Information()
            prError_Message("modProcFunc - prForm_TrackBar_Create", ex.Message + ex.StackTrace)
        End Try

    End Sub

    ''' <summary>
    ''' Configures only the Chart control itself. ChartAreas, Series and Legends are not touched, so
    ''' nothing is plotted until the caller adds them.
    ''' </summary>
    Public Sub prForm_Chart_Create(ByVal oObjectPosition As Object, ByVal oObject As Chart, ByVal sName As String, ByVal sText As String, ByVal iSizeX As UInt16, ByVal iSizeY As UInt16, ByVal iLocationX As UInt16, ByVal iLocationY As UInt16, ByVal iFontSize As Byte, ByVal cForeColor As Color, ByVal cBackColor As Color)

        Try
            With oObject
                .Name = sName
                .AutoSize = False
                .Location = New Point(iLocationX, iLocationY)
                .Font = New Font(oObject.Font.FontFamily, iFontSize, FontStyle.Regular) 'TAG
                .Size = New Size(iSizeX, iSizeY)
                .TabIndex = 0
                .TabStop = False
                .Text = sText
                .Tag = "chrt" 'TAG
                .Visible = True
                .ForeColor = cForeColor
                .BackColor = cBackColor
            End With

            oObjectPosition.Controls.Add(oObject)

        Catch ex As Exception
            prError_Information()
            prError_Message("modProcFunc - prForm_Chart_Create", ex.Message + ex.StackTrace)
        End Try

    End Sub

#End Region

End Module
