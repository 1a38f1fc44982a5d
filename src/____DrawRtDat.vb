' Fills the realtime value panel and places a translucent marker over the map cell that matches
' the current RPM, load and temperature readings. __HowMuchDgv records in HowMuchDgv which table a
' toolbar button belongs to, and __picRT_Dat reads it to choose which labels and RT fields are
' shown. __picRT_Block_Place branches on the table held in RtDgv, and proRtStartXY captures the
' origin cell and width. The column position then comes from __RtSpeedShow, or from proReckonA on
' the AFR or temperature value. The row comes from the TPS, ECT or MAP value. The marker is shown
' only when a table matched and the state and RPM checks pass.
Imports System.Math
Imports System.Drawing.Drawing2D

Module ____DrawRtDat
    Public RtDgv_IsShow As Boolean

    Public Sub proDrawRtDat(ByVal g As Graphics)
        formSizeChange.DrawRtDatCount += 1
    End Sub


    ''' <summary>
    ''' Hidden while BLogin is 0. Rows 0 to 3 are always shown. proShowRtRows4To6 gets False only for the
    ''' idle table, which fills four rows.
    ''' </summary>
    Public Sub __picRT_Dat()
        With picRtDat
            If BLogin = 0 Then
                .Visible = False
            Else
                .Visible = True
                For i As Integer = 0 To 3
                    NameRT(i).Visible = True
                    HowMuchRT(i).Visible = True
                Next

'-----------------------------------------------------------------------------
                Select Case UartDatRx.ObjName(HowMuchDgv)
                    Case UartDatRx.ObjName(FrmMain.Dgv_Ign_Angle1)
                        NameSumRt.Text = "Ignition"
                        proShowRtRows4To6(True)
                        NameRT(0).Text = "SUM:" : HowMuchRT(0).Text = To4String(RT.IgnAngle)
                        NameRT(1).Text = "TAB:" : HowMuchRT(1).Text = To4String(RT.IgnTab)
                        NameRT(2).Text = "ECT:" : HowMuchRT(2).Text = To4String(RT.IgnEct)
                        NameRT(3).Text = "AFR:" : HowMuchRT(3).Text = To4String(RT.IgnAFR)
                        NameRT(4).Text = "tIgn:" : HowMuchRT(4).Text = To4String(RT.IgnTime)
                        NameRT(5).Text = "Inj∠:" : HowMuchRT(5).Text = To4String(RT.OilAngle)
                        NameRT(6).Text = "EXTR:" : HowMuchRT(6).Text = To4String(RT.IgnAdj)

                    Case UartDatRx.ObjName(FrmMain.Dgv_Idle_Limit1)
                        NameSumRt.Text = "Idle Motor"
                        proShowRtRows4To6(False)
                        NameRT(0).Text = "SUM:" : HowMuchRT(0).Text = To4String(RT.MotorSum)
                        NameRT(1).Text = "ECT:" : HowMuchRT(1).Text = To4String(RT.MotorTab)
                        NameRT(2).Text = "AFR:" : HowMuchRT(2).Text = To4String(RT.MotorAuto)
                        NameRT(3).Text = "MAP:" : HowMuchRT(3).Text = To4String(RT.MotorMap)
                    Case Else
                        NameSumRt.Text = "Injection"
                        proShowRtRows4To6(True)
                        NameRT(0).Text = "SUM:" : HowMuchRT(0).Text = To4String(RT.OilSum)
                        NameRT(1).Text = "TAB:" : HowMuchRT(1).Text = To4String(RT.OilTab)
                        NameRT(2).Text = "ECT:" : HowMuchRT(2).Text = To4String(RT.OilEct)
                        NameRT(3).Text = "IAT:" : HowMuchRT(3).Text = To4String(RT.OilIat)
                        ' Row 4 shows RT.OilAfr either way; only its label changes with
                        ' B_INJ_ADJ_MODE.
                        If B_INJ_ADJ_MODE = 0 Then
                            NameRT(4).Text = "AFR:"
                        Else
                            NameRT(4).Text = "AUT:"
                        End If
                        HowMuchRT(4).Text = To4String(RT.OilAfr)
                        NameRT(5).Text = "MAP:" : HowMuchRT(5).Text = To4String(RT.OilMap)
                        NameRT(6).Text = "EXTR:" : HowMuchRT(6).Text = To4String(RT.OilAdj)
                End Select
            End If


        End With
    End Sub

    Public Sub __HowMuchDgv(ByVal Obj)  '//RT对应的表 赋值
        With FrmMain
            ' Obj is late bound, so any object with a name works. A name not listed leaves
            ' HowMuchDgv unchanged.
            Select Case Obj.name
                Case .tspBtnOilTime1.Name, .tspBtnCompEctInj7.Name, .tspBtnAFR5.Name, .tspBtnCompMap9.Name
                    HowMuchDgv = .Dgv_Oil_Time1
                Case .tspBtnIdleLimit6.Name, .tspBtnOptionA.Name
                    HowMuchDgv = .Dgv_Idle_Limit1
                Case .tspBtnIgnAngle3.Name, .tspBtnOilAngle2.Name, .tspBtnIgnTime4.Name, .tspBtnCompEctIgn8.Name
                    HowMuchDgv = .Dgv_Ign_Angle1
            End Select

        End With

    End Sub


    Public Function __RtSpeedShow() As Integer
        With FrmMain
            Dim i As Integer = 2
            ' Scans the RPM breakpoints in row 0 of Dgv_Rpm_Option, from column 2, until one
            ' exceeds RT.RPM. It then passes the bracketing pair, with the x positions of the same
            ' columns in RtDgv, to proReckonA. Example: breakpoints 1000 and 1500 in columns 1 and
            ' 2 with an RPM of 1200 stop the scan at i = 2. Because Or evaluates both sides,
            ' column i is read even after i passes 29, so the scan can read up to column 30 and
            ' needs that column to exist.
            Do
                If (RT.RPM < .Dgv_Rpm_Option(i, 0).Value) Or (i > 29) Then
                    Dim Y1 As Integer = .Dgv_Rpm_Option(i - 1, 0).Value
                    Dim Y2 As Integer = .Dgv_Rpm_Option(i - 0, 0).Value
                    Dim oneStartX As Integer = RtDgv.GetCellDisplayRectangle(i - 1, 0, False).X
                    Dim oneEndX As Integer = RtDgv.GetCellDisplayRectangle(i, 0, False).X
                    '---------------------------------------------------
                    Return (proReckonA(Y1, oneStartX, Y2, oneEndX, RT.RPM))
                End If
                i += 1
            Loop
        End With
    End Function

    Public Sub proRtStartXY()
        With RtDgv
            RtDgv_IsShow = True
            ' The origin is column 1 of the last row. GetCellDisplayRectangle returns an empty
            ' rectangle for a cell that is scrolled out of view, which gives zeros here.
            xStart = RtDgv.GetCellDisplayRectangle(1, RtDgv.RowCount - 1, False).X
            yStart = RtDgv.GetCellDisplayRectangle(1, RtDgv.RowCount - 1, False).Y
            iWidth = RtDgv.GetCellDisplayRectangle(1, RtDgv.RowCount - 1, False).Width

        End With
    End Sub

    Public Sub __picRT_Block_Place()
        Dim oneY_BK As Integer, oneX As Integer = RtDgv.RowCount - 1
        With FrmMain
            Select Case UartDatRx.ObjName(RtDgv)
                ' For the fuel, angle, AFR and ignition tables, columns follow RPM. The row is the
                ' last one at idle, or row 0 when only angle is shown on the ignition table;
                ' otherwise it is the TPS row from proPictureTps.
                Case UartDatRx.ObjName(.Dgv_Oil_Time1), UartDatRx.ObjName(.Dgv_Oil_Angle1), UartDatRx.ObjName(.Dgv_AFR_Dat1), UartDatRx.ObjName(.Dgv_Ign_Angle1)  '/低线走向
                    proRtStartXY()
                    If B_IDLE Then
                        oneY_BK = RtDgv.GetCellDisplayRectangle(0, RtDgv.RowCount - 1, False).Y
                    Else
                        If .ChkOnlyAngle.Checked And UartDatRx.ObjName(RtDgv) = UartDatRx.ObjName(.Dgv_Ign_Angle1) Then
                            oneY_BK = RtDgv.GetCellDisplayRectangle(0, 0, False).Y
                        Else
                            oneY_BK = proPictureTps(RtDgv, RT.TpsCnt)
                        End If
                    End If
                    oneX = __RtSpeedShow()
                Case UartDatRx.ObjName(.Dgv_Ign_Time1)
                    proRtStartXY()
                    oneY_BK = RtDgv.GetCellDisplayRectangle(RtDgv.ColumnCount - 1, 0, False).Y  '/
                    oneX = __RtSpeedShow()

                Case UartDatRx.ObjName(.Dgv_vAFR)
                    proRtStartXY()
                    xStop = RtDgv.GetCellDisplayRectangle(RtDgv.ColumnCount - 2, 0, False).X
                    yStop = RtDgv.GetCellDisplayRectangle(RtDgv.ColumnCount - 1, 0, False).Y
                    oneY_BK = yStop
                    ' AFR 9 maps to the second-to-last column and 18 to column 1, so lower
                    ' readings sit further right.
                    oneX = proReckonA(9, xStop, 18, xStart, RT.AFR)

                Case UartDatRx.ObjName(.Dgv_vECT), UartDatRx.ObjName(.Dgv_Ect_Motor), UartDatRx.ObjName(.Dgv_EctStrt_Add)
                    proRtStartXY()
                    xStop = RtDgv.GetCellDisplayRectangle(RtDgv.ColumnCount - 1, 0, False).X
                    yStop = RtDgv.GetCellDisplayRectangle(RtDgv.ColumnCount - 1, 0, False).Y
                    oneY_BK = yStop - 1
                    ' This temperature axis runs from -14 at column 1 to 126 at the last column.
                    ' The IAT case below uses 56 as its top end.
                    oneX = proReckonA(126, xStop, -14, xStart, RT.GW)

                Case UartDatRx.ObjName(.Dgv_IAT_INJ)
                    proRtStartXY()
                    xStop = RtDgv.GetCellDisplayRectangle(RtDgv.ColumnCount - 1, 0, False).X
                    yStop = RtDgv.GetCellDisplayRectangle(RtDgv.ColumnCount - 1, 0, False).Y
                    oneY_BK = yStop
                    oneX = proReckonA(56, xStop, -14, xStart, RT.IAT)

                ' These two cases compare .Name rather than ObjName. The row is interpolated from
                ' -14 at the last row up to 126 at row 0, and the column follows RPM.
                Case .Dgv_ECT_INJ.Name, .Dgv_ECT_IGN.Name  '/纵向横线
                    proRtStartXY()
                    yStop = RtDgv.GetCellDisplayRectangle(RtDgv.ColumnCount - 1, 0, False).Y
                    oneY_BK = proReckonA(-14, yStart, 126, yStop, RT.GW)
                    oneX = __RtSpeedShow()
                Case .Dgv_MAP_INJ.Name  '/纵向横线
                    proRtStartXY()
                    yStop = RtDgv.GetCellDisplayRectangle(RtDgv.ColumnCount - 1, 0, False).Y
                    ' MAP 0 sits on the last row and 120 on row 0.
                    oneY_BK = proReckonA(0, yStart, 120, yStop, RT.MAP)
                    oneX = __RtSpeedShow()
                Case Else
                    ' Any other table hides the marker below, whatever the state or RPM.
                    RtDgv_IsShow = False
            End Select
        End With
        With picRT_Block

            ' The marker is two pixels narrower than the cell, and Left adds Int(2 / 2) = 1. A
            ' 40-pixel cell therefore gets a 38-pixel marker at oneX + 1, one pixel below oneY_BK.
            If RtDgv_IsShow And (Uart.CurState = 105) And RT.RPM > 500 Then
                .Visible = True
                .Top = oneY_BK + 1
                .Width = iWidth * 1 - 2
                .Left = oneX + Int((iWidth - .Width) / 2)
                .BackColor = Color.FromArgb(128, Color.Green)
            Else
                .Visible = False
            End If
        End With

    End Sub


End Module
