' Resizes and moves any late-bound object, reporting failures through the module's error routines
' instead of throwing.
Partial Module modForm
#Region "Class : prObjectResize"
    Public Sub prObjectResize(ByVal oObject As Object, ByVal iSizeX As UShort, ByVal iSizeY As UShort, ByVal iLocationX As Integer, ByVal iLocationY As Integer, ByVal iFontSize As UShort)
        Try
            ' Size and Location resolve at runtime, so if sizing fails the location is never
            ' changed.
            oObject.Size = New System.Drawing.Size(iSizeX, iSizeY) 'ขนาด
            oObject.Location = New System.Drawing.Point(iLocationX, iLocationY) 'ตำแหน่ง
        Catch ex As Exception
            prError_Information()
            prError_Message("modProcFunc - prObjectResize", ex.Message & ex.StackTrace)
        End Try
    End Sub
#End Region
End Module
