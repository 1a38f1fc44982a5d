''' <summary>
''' Live drawing of the A15 skin: the pointer of each dial turns between its Ang*MinA15 and
''' Ang*MaxA15 angles, the value is written in the dial, and the three bars run from A15_MinSquare
''' to A15_MaxSquare of their width. The scales are those of the generic gauges.
''' </summary>
Module ____A15Draw
    Public Sub __CircleRT_A15_Paint(sender As Object, e As PaintEventArgs)
        Dim s As String
        Select Case sender.Name
            Case EnumCircleA15.RPM.ToString : s = RT.RPM
            Case EnumCircleA15.TPS.ToString : s = Math.Round(RT.TpsCnt, 1) & "%"
            Case EnumCircleA15.AFR.ToString : s = To4String(RT.AFR)
            Case EnumCircleA15.IAT.ToString : s = RT.IAT & "℃"
            Case EnumCircleA15.MAP.ToString : s = RT.MAP & "KPa"
            Case Else : s = To4String(RT.IgnAngle) & "∠°"
        End Select
        Dim sf As New StringFormat
        sf.Alignment = StringAlignment.Center
        sf.LineAlignment = StringAlignment.Center
        ' The value sits in the band between CircleFirstHeightTopA15 and CircleFirstHeightDownA15.
        Dim r As New RectangleF(0, sender.Height * CircleFirstHeightTopA15, sender.Width, sender.Height * (CircleFirstHeightDownA15 - CircleFirstHeightTopA15))
        e.Graphics.DrawString(s, FontCircleRT, Brushes.White, r, sf)
    End Sub

    Public Sub __SquareRt_A15()
        __SquareRtA15(A15_Square(Enum_Square_A15.ECT), EctMin, EctMax, RT.GW)
        __SquareRtA15(A15_Square(Enum_Square_A15.INJ), InjMinTab, InjMaxTab, RT.OilSum)
        __SquareRtA15(A15_Square(Enum_Square_A15.BT), BtMin, BtMax, RT.vBt)
    End Sub

    Sub __SquareRtA15(iObj As PictureBox, yMin As Single, yMax As Single, Dat As Single)
        Dim W As Single = iObj.Parent.Width
        Dim x As Single = proReckonA(yMin, W * A15_MinSquare, yMax, W * A15_MaxSquare, Dat)
        __PlaceSquareRtA15(iObj, x, x - W * A15_MinSquare)
    End Sub

    Public Sub __CircleRtUpdate_A15()
        A15_Circle(EnumCircleA15.RPM).Image = RotatePic(imgPointer, proReckonA(NumRpmMin, AngRpmMinA15, NumRpmMax, AngRpmMaxA15, RT.RPM))
        A15_Circle(EnumCircleA15.TPS).Image = RotatePic(imgPointer, proReckonA(NumTpsMin, AngTpsMinA15, NumTpsMax, AngTpsMaxA15, RT.TpsCnt))
        A15_Circle(EnumCircleA15.AFR).Image = RotatePic(imgPointer, proReckonA(NumAfrMin, AngAfrMinA15, NumAfrMax, AngAfrMaxA15, RT.AFR))
        A15_Circle(EnumCircleA15.IAT).Image = RotatePic(imgPointer, proReckonA(IatMin, AngIatMinA15, IatMax, AngIatMaxA15, RT.IAT))
        A15_Circle(EnumCircleA15.MAP).Image = RotatePic(imgPointer, proReckonA(MapMin, AngMapMinA15, MapMax, AngMapMaxA15, RT.MAP))
        A15_Circle(EnumCircleA15.IGN).Image = RotatePic(imgPointer, proReckonA(-10, AngIgnMinA15, 60, AngIgnMaxA15, RT.IgnAngle))
    End Sub
End Module
