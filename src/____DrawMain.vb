' Redraws the main screen's live-data display, branching on the variant reported by __IsEvvirio
' and __IsA15. __DrawRefresh refreshes the picture boxes, and ___UpdateCircle then turns the gauge
' pointers. Next the variant's square number boxes are handled, and __picRT_Block_Place runs last.
Option Explicit On
Imports System.Math

Module ____DrawMain

    Public Sub __DrawRefresh()
        With picBackLowest
            ' Only Evvirio gets the customer background image.
            If __IsEvvirio() Then
                .BackgroundImage = Customer.picBackImg
            End If
        End With

        picRtDat.Refresh()
        If __IsA15() = False Then
            picCircleRt(1).Refresh()
            picCircleRt(2).Refresh()
            picCircleRt(0).Refresh()
        End If

        picAllBackSquare.Refresh()

        ___UpdateCircle()
        If __IsEvvirio() Then
            __SquareRtNoSize()
        ElseIf __IsA15() Then
            __SquareRt_A15()
        Else
            ' Outside Evvirio and A15, the six square number boxes stay hidden.
            picSquareRtNo(0).Visible = False
            picSquareRtNo(1).Visible = False
            picSquareRtNo(2).Visible = False
            picSquareRtNo(3).Visible = False
            picSquareRtNo(4).Visible = False
            picSquareRtNo(5).Visible = False
        End If
        __picRT_Block_Place()
    End Sub

    Public Sub proDrawCircle(e As Graphics, IsDat As Boolean)
        picTpsBack.BackColor = Color.Green


    End Sub

    Public Sub ___UpdateCircle()
        If __IsEvvirio() Then
            ' Each pointer image is rotated by the angle proReckon returns from the live AFR, RPM
            ' or TPS reading and that gauge's min and max numbers and angles.
            picCircleRt(2).Image = RotatePic(imgPointer, proReckon(NumAfrMin, AngAfrMin, NumAfrMax, AngAfrMax, RT.AFR))
            picCircleRt(0).Image = RotatePic(imgPointer, proReckon(NumRpmMin, AngRpmMin, NumRpmMax, AngRpmMax, RT.RPM))
            picCircleRt(1).Image = RotatePic(imgPointer, proReckon(NumTpsMin, AngTpsMin, NumTpsMax, AngTpsMax, RT.TpsCnt))
        ElseIf __IsA15() Then
            __CircleRtUpdate_A15()
        End If

    End Sub
End Module
