' Builds two-dimensional grids of NumericUpDown or CheckBox controls at run time, storing each new
' control in a caller-supplied array and adding it to a container's Controls collection. Both
' routines use the same layout: column i and row j set the cell's position from an offset, a gap
' and the cell size. Loops start at 1, so the caller must dimension the array with upper bounds of
' at least iMax and jMax, and index 0 stays empty. An exception is reported through
' prError_Information and then prError_Message. It ends the loop partway, and controls created
' before the failure stay on the container.
Imports System.Drawing
Imports System.IO.Ports
Imports System.Windows.Forms
Imports System.Windows.Forms.DataVisualization.Charting

Partial Module modForm
#Region "Form - Create NumericUpDown Array"

    '****************************************************************************************
    'Description:   Create NumericUpDown Array
    '****************************************************************************************
    Public Sub prForm_NumericUpDownArray_Create(ByVal oObjectPosition As Object, ByVal oObject As NumericUpDown(,), ByVal iMax As Integer, ByVal jMax As Integer, ByVal sName As String, ByVal sText As String, ByVal iSizeX As UInt16, ByVal iSizeY As UInt16, ByVal iStepX As UInt16, ByVal iStepY As UInt16, ByVal iOffsetX As UInt16, ByVal iOffsetY As UInt16, ByVal iFontSize As Byte, ByVal cForeColor As Color, ByVal cBackColor As Color)

        Try
            '***********************************************************************************************************
            'GLOBALS/LOCALS

            Dim i As Integer
            Dim j As Integer

            '***********************************************************************************************************
            'Create NumericUpDown
            For i = 1 To iMax Step 1
                For j = 1 To jMax Step 1

                    ' The array is a reference type, so filling its elements is visible to the
                    ' caller even though it is passed ByVal.
                    oObject(i, j) = New NumericUpDown

                    ' Gives each cell a name such as "num_2-3" for sName "num", i = 2 and j = 3.
                    oObject(i, j).Name = sName & "_" & i & "-" & j
                    oObject(i, j).AutoSize = False
                    ' The X position is offset plus (i - 1) times the gap plus the width. For
                    ' example, iOffsetX 10, iStepX 5, iSizeX 40 and i = 3 give 10 + 10 + 80 = 100.
                    oObject(i, j).Location = New System.Drawing.Point(iOffsetX + ((i - 1) * iStepX) + ((i - 1) * iSizeX), iOffsetY + ((j - 1) * iStepY) + ((j - 1) * iSizeY))
                    ' Keeps the control's default font family and changes only the size.
                    oObject(i, j).Font = New Font(oObject(i, j).Font.FontFamily, iFontSize, FontStyle.Regular)
                    oObject(i, j).Size = New System.Drawing.Size(iSizeX, iSizeY)
                    ' Every cell shares TabIndex 0 and has TabStop turned off, so the Tab key
                    ' skips these controls.
                    oObject(i, j).TabIndex = 0
                    oObject(i, j).TabStop = False
                    oObject(i, j).Text = sText
                    oObject(i, j).Tag = "num"
                    oObject(i, j).Visible = True
                    oObject(i, j).ForeColor = cForeColor
                    oObject(i, j).BackColor = cBackColor
                    ' oObjectPosition is typed as Object, so Controls is resolved late-bound at
                    ' run time. If the object has no such member, an exception goes to the Catch
                    ' block.
                    oObjectPosition.Controls.Add(oObject(i, j))

                Next j
            Next i

        Catch ex As Exception
            ' Reports the failure instead of rethrowing it, so the caller carries on with a partly
            ' filled array.
            prError_Information()
            prError_Message("modProcFunc - prForm_NumericUpDownArray_Create", ex.Message & ex.StackTrace)

        End Try

    End Sub

#End Region

#Region "Form - Create CheckBox Array"

    '****************************************************************************************
    'Description:   Create CheckBox Array
    '****************************************************************************************
    Public Sub prForm_CheckBoxArray_Create(ByVal oObjectPosition As Object, ByVal oObject As CheckBox(,), ByVal iMax As Integer, ByVal jMax As Integer, ByVal sName As String, ByVal sText As String, ByVal iSizeX As UInt16, ByVal iSizeY As UInt16, ByVal iStepX As UInt16, ByVal iStepY As UInt16, ByVal iOffsetX As UInt16, ByVal iOffsetY As UInt16, ByVal iFontSize As Byte, ByVal cForeColor As Color, ByVal cBackColor As Color, ByVal sTextAlign As ContentAlignment)

        Try
            '***********************************************************************************************************
            'GLOBALS/LOCALS

            Dim i As Integer
            Dim j As Integer

            '***********************************************************************************************************
            'Create CheckBox
            For i = 1 To iMax Step 1
                For j = 1 To jMax Step 1

                    oObject(i, j) = New CheckBox

                    oObject(i, j).Name = sName & "_" & i & "-" & j
                    oObject(i, j).AutoSize = False
                    ' Uses the same grid formula as the NumericUpDown routine, so two grids built
                    ' with equal parameters line up cell for cell.
                    oObject(i, j).Location = New System.Drawing.Point(iOffsetX + ((i - 1) * iStepX) + ((i - 1) * iSizeX), iOffsetY + ((j - 1) * iStepY) + ((j - 1) * iSizeY))
                    oObject(i, j).Font = New Font(oObject(i, j).Font.FontFamily, iFontSize, FontStyle.Regular)
                    oObject(i, j).Size = New System.Drawing.Size(iSizeX, iSizeY)
                    oObject(i, j).TabIndex = 0
                    oObject(i, j).TabStop = False
                    oObject(i, j).Text = sText
                    oObject(i, j).TextAlign = sTextAlign
                    ' Every checkbox starts unchecked, whatever state the array held before.
                    oObject(i, j).Checked = False
                    oObject(i, j).Tag = "chkbox"
                    oObject(i, j).Visible = True
                    oObject(i, j).ForeColor = cForeColor
                    oObject(i, j).BackColor = cBackColor
                    ' Each new checkbox replaces the array element, but a control that was already
                    ' added to the container is not removed.
                    oObjectPosition.Controls.Add(oObject(i, j))

                Next j
            Next i

        Catch ex As Exception
            prError_Information()
            prError_Message("modProcFunc - prForm_CheckBoxArray_Create", ex.Message & ex.StackTrace)

        End Try

    End Sub

#End Region

End Module
