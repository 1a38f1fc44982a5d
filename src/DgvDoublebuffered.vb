''' <summary>
''' Sets up the main form's tool strips and turns on double buffering for forms and grids. Each
''' listed strip gets CustomRenderer, whose empty border override leaves its border undrawn, and
''' every strip except tspMain switches to flow layout and is undocked. proDgvDoublebuffered sets
''' the non-public DoubleBuffered property by reflection on four forms, on FrmMain's grids and
''' GroupBoxes, and on one named grid on each of two other forms.
''' </summary>
Module DgvDoublebuffered
    Public Class CustomRenderer
        Inherits ToolStripSystemRenderer

        Protected Overrides Sub OnRenderToolStripBorder(e As ToolStripRenderEventArgs)
            ' Do nothing, suppresses the default border.
        End Sub
    End Class
    Public Sub proTspNoWhile()
        With FrmMain
            proTspNoWhileA(.tspAddSub)
            proTspNoWhileA(.tspMain)
            proTspNoWhileA(.tspFunction)
            proTspNoWhileA(.tspNumber)
            proTspNoWhileA(.tspAFR_Tab)
        End With
    End Sub
    Sub proTspNoWhileA(Obj As ToolStrip)
        Obj.Renderer = New CustomRenderer()
        If Obj.Name <> FrmMain.tspMain.Name Then
            Obj.LayoutStyle = ToolStripLayoutStyle.Flow
            Obj.Dock = DockStyle.None
        End If
    End Sub
    Sub proSetDoubleBuffered(Obj As Object)
        Dim mytype As Type = Obj.GetType()
        ' Obj must have a non-public instance DoubleBuffered property, as every Control does;
        ' otherwise pi is Nothing and SetValue fails.
        Dim pi As Reflection.PropertyInfo = mytype.GetProperty("DoubleBuffered", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
        pi.SetValue(Obj, True, Nothing)
    End Sub
    Sub proDgvDoublebuffered()
        proSetDoubleBuffered(FrmMain)
        proSetDoubleBuffered(frmAfrRecord)
        proSetDoubleBuffered(frmAfrPoor)
        proSetDoubleBuffered(frmColorSetup)
        ' Goes only one level deep, so a grid inside a container other than a GroupBox, or nested
        ' further, is not reached.
        For Each oControl In FrmMain.Controls
            If TypeOf oControl Is DataGridView Then
                proSetDoubleBuffered(oControl)
            ElseIf TypeOf oControl Is GroupBox Then
                proSetDoubleBuffered(oControl)
                For Each DgvControl In oControl.Controls
                    If TypeOf DgvControl Is DataGridView Then
                        proSetDoubleBuffered(DgvControl)
                    End If
                Next
            End If
        Next
        proSetDoubleBuffered(frmAfrRecord.Dgv_AFR_Record)
        proSetDoubleBuffered(frmAfrPoor.Dgv_AFR_Poor)
    End Sub
End Module
