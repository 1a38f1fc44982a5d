''' <summary>
''' Applies a color palette to the main form's data grids and group boxes. __DgvColor_Setup walks
''' the palette indices, and __whichDgvColor_SetupIndex maps each index to a fixed list of grid and
''' group box pairs. __whichDgvColor_Setup reads four colors for that index from __ColorArray, then
''' styles columns, headers, selection and a few marker cells. Selection and marker colors come from
''' __BackColorOpp, which inverts a color unless all three channels sit in a mid-grey band, where it
''' lightens it instead. The routines reach FrmMain's controls directly, and for one grid they write
''' colors into _____ColorAfr.
''' </summary>
Module ____Color_Setup
#Region "dgv color factory run setup"
    ''' <summary>
    ''' Runs every palette index once; each index recolors its own set of controls. A new index
    ''' needs both this loop bound and a matching Case in __whichDgvColor_SetupIndex.
    ''' </summary>
    Public Sub __DgvColor_Setup()
        Dim i As Integer 'index color
        ' The bound 11 matches the highest Case in __whichDgvColor_SetupIndex, so the conversion
        ' to Byte on the next line always stays in range.
        For i = 0 To 11
            __whichDgvColor_SetupIndex(CByte(i))
        Next
    End Sub
    ''' <summary>
    ''' True when the channel is outside 105..145 inclusive. Inside that band no Return runs, so the
    ''' function yields Boolean's default False. For example, 100 gives True and 130 gives False.
    ''' </summary>
    Public Function __IsOffMidGrey(i As Byte) As Boolean
        If i < 105 Or i > 145 Then Return True
    End Function
    ''' <summary>
    ''' One channel outside the band is enough to invert the whole color, for example white
    ''' (255,255,255) becomes (0,0,0). Only when R, G and B all lie in 105..145 is each channel
    ''' raised by iStep. For example, (128,128,128) with step 45 gives (173,173,173). Color.FromArgb
    ''' with three arguments returns an opaque color, so the input's alpha is dropped.
    ''' </summary>
    Public Function __BackColorOpp(iColor As Color, iStep As Integer) As Color
        If __IsOffMidGrey(iColor.R) = True Or __IsOffMidGrey(iColor.G) = True Or __IsOffMidGrey(iColor.B) = True Then
            Dim iR As Byte = 255 - iColor.R
            Dim iG As Byte = 255 - iColor.G
            Dim iB As Byte = (255 - iColor.B)
            Return Color.FromArgb(iR, iG, iB)
        Else
            ' With channels at most 145 and the steps used in this module (45 and 90), the sum
            ' peaks at 235, so the Mod 256 wrap is not reached.
            Return Color.FromArgb((iColor.R + iStep) Mod 256, (iColor.G + iStep) Mod 256, (iColor.B + iStep) Mod 256)
        End If
    End Function
    ''' <summary>
    ''' Like __BackColorOpp, but outside the grey band each channel is inverted and then shifted by
    ''' a different weight: R by minus half the step, G by plus one step, B by minus one and a half
    ''' steps.
    ''' </summary>
    Public Function __ForeColorOpp(iColor As Color, iStep As Integer) As Color
        If __IsOffMidGrey(iColor.R) = True Or __IsOffMidGrey(iColor.G) = True Or __IsOffMidGrey(iColor.B) = True Then
            ' The expression is a Double, reduced modulo 256 before it is narrowed to Byte, which
            ' rounds half to even. For (200,50,0) with step 45: R = 289.5 Mod 256 = 33.5, giving
            ' 34; G = 507 Mod 256 = 251; B = 444.5 Mod 256 = 188.5, giving 188.
            Dim iR As Byte = (512 - iColor.R - (iStep * 0.5)) Mod 256
            Dim iG As Byte = (512 - iColor.G + (iStep * 1)) Mod 256
            Dim iB As Byte = (512 - iColor.B - (iStep * 1.5)) Mod 256
            Return Color.FromArgb(iR, iG, iB)
        Else
            Return Color.FromArgb((iColor.R + iStep) Mod 256, (iColor.G + iStep) Mod 256, (iColor.B + iStep) Mod 256)
        End If
    End Function
    ''' <summary>
    ''' Decides by control name, not by reference, which controls get a transparent background. A
    ''' match also clears a group box's caption in __whichDgvColor_Setup.
    ''' </summary>
    Public Function __IsTransparentObj(Obj As Object) As Boolean
        With FrmMain
            Dim i As Integer
            If Obj.name = .Dgv_Idle_Limit2.Name Then i = 2
            Select Case ObjName(Obj)
                Case ObjName(.GrpOtherOptions), ObjName(.GrpTpsOption), ObjName(.GrpRpmOption), ObjName(.GrpEctMotor), ObjName(.GrpStrtAdd), ObjName(.GrpIatInj), ObjName(.GrpMapMotor), ObjName(.GrpExAdj), ObjName(.GrpVAFR), ObjName(.GrpVEct), ObjName(.GrpVIat), ObjName(.GrpVMap),
                     ObjName(.GrpIdleLimit), ObjName(.Dgv_Option), ObjName(.Dgv_Tps_Option), ObjName(.Dgv_Rpm_Option), ObjName(.Dgv_Ect_Motor), ObjName(.Dgv_EctStrt_Add), ObjName(.Dgv_IAT_INJ), ObjName(.Dgv_Map_Motor), ObjName(.Dgv_EX_ADJ), ObjName(.Dgv_vAFR), ObjName(.Dgv_vECT),
                     ObjName(.Dgv_vIAT), ObjName(.Dgv_vMAP)
                    Return True
                ' Gives the same result as the list above, in a case of its own.
                Case ObjName(.Dgv_Idle_Limit1)
                    Return True
            End Select
            Return False
        End With
    End Function
    ''' <summary>
    ''' Either argument may be Nothing; each block below runs only for the control that was
    ''' supplied. The grid and the group box are styled independently.
    ''' </summary>
    Public Sub __whichDgvColor_Setup(Obj1 As DataGridView, nColor As Byte, Obj2 As GroupBox)
        With FrmMain
            ' Rows 0 to 3 of __ColorArray hold, for each palette index, the main back, main fore,
            ' sub back and sub fore colors as packed ARGB integers.
            Dim iBack As Color = Color.FromArgb(__ColorArray(0, nColor))
            Dim iFore As Color = Color.FromArgb(__ColorArray(1, nColor))
            Dim iSBack As Color = Color.FromArgb(__ColorArray(2, nColor))
            Dim iSFore As Color = Color.FromArgb(__ColorArray(3, nColor))
            'dgv Sub Select
            Dim iSubBack As Color = __BackColorOpp(iSBack, 45)
            ' Applying the opposite twice returns an off-grey color to itself. For example, sub
            ' back (30,30,30) gives a selection back of (225,225,225), and the selection fore
            ' comes back to (30,30,30).
            Dim iSubFore As Color = __BackColorOpp(iSubBack, 45)

            'Grp Color
            If Not IsNothing(Obj2) Then
                Obj2.ForeColor = iFore
                If __IsTransparentObj(Obj2) = True Then
                    Obj2.BackColor = Color.Transparent
                    Obj2.Text = ""
                Else
                    Obj2.BackColor = iBack
                End If
                ' The InfoNeedPassword control sits with GrpInfo, so it follows that group's fore
                ' color on a transparent background.
                If Obj2.Name = .GrpInfo.Name Then
                    InfoNeedPassword.BackColor = Color.Transparent
                    InfoNeedPassword.ForeColor = iFore
                End If
            End If

            'dgv Color
            If Not IsNothing(Obj1) Then
                Select Case ObjName(Obj1)
                    ' These two grids are striped in groups of three columns. With six columns,
                    ' columns 0, 2, 3 and 5 take the main colors and columns 1 and 4 take the sub
                    ' colors. On the main columns the selection colors equal the normal colors, so
                    ' selecting those cells shows no change.
                    Case ObjName(.Dgv_Idle_Limit1), ObjName(.Dgv_Option)
                        For i = 0 To Obj1.ColumnCount - 1
                            Select Case i Mod 3
                                Case 0, 2
                                    Obj1.Columns(i).DefaultCellStyle.BackColor = iBack
                                    Obj1.Columns(i).DefaultCellStyle.ForeColor = iFore

                                    Obj1.Columns(i).DefaultCellStyle.SelectionBackColor = iBack
                                    Obj1.Columns(i).DefaultCellStyle.SelectionForeColor = iFore
                                Case 1
                                    Obj1.Columns(i).DefaultCellStyle.BackColor = iSBack
                                    Obj1.Columns(i).DefaultCellStyle.ForeColor = iSFore

                                    Obj1.Columns(i).DefaultCellStyle.SelectionBackColor = iSubBack
                                    Obj1.Columns(i).DefaultCellStyle.SelectionForeColor = iSubFore
                            End Select
                        Next
                    ' Column 0 and the headers take the main colors, and every other column takes
                    ' the sub colors. Columns(0) is read without a check, so the grid must have at
                    ' least one column.
                    Case Else
                        For i = 1 To Obj1.ColumnCount - 1
                            Obj1.Columns(i).DefaultCellStyle.BackColor = iSBack
                            Obj1.Columns(i).DefaultCellStyle.ForeColor = iSFore

                            Obj1.Columns(i).DefaultCellStyle.SelectionBackColor = iSubBack
                            Obj1.Columns(i).DefaultCellStyle.SelectionForeColor = iSubFore
                        Next
                        Obj1.Columns(0).DefaultCellStyle.BackColor = iBack
                        Obj1.Columns(0).DefaultCellStyle.ForeColor = iFore

                        Obj1.ColumnHeadersDefaultCellStyle.BackColor = iBack
                        Obj1.ColumnHeadersDefaultCellStyle.ForeColor = iFore

                        Obj1.Columns(0).DefaultCellStyle.SelectionBackColor = iBack
                        Obj1.Columns(0).DefaultCellStyle.SelectionForeColor = iFore
                End Select


                ' For example a white background gives black for iMarkBack and white again for
                ' iMarkFore.
                Dim iMarkBack As Color = __BackColorOpp(iBack, 90)
                Dim iMarkFore As Color = __BackColorOpp(iMarkBack, 90)

                ' Only a grid with exactly 14 rows gets its last row's first cell marked. Its text
                ' uses iBack, which for an off-grey background equals iMarkFore.
                If (Obj1.RowCount - 1) = 13 Then
                    Obj1.Rows(13).Cells(0).Style.BackColor = iMarkBack
                    Obj1.Rows(13).Cells(0).Style.SelectionBackColor = iMarkBack
                    Obj1.Rows(13).Cells(0).Style.ForeColor = iBack
                    Obj1.Rows(13).Cells(0).Style.SelectionForeColor = iBack
                End If

                ' Marks fixed cells on specific grids, so those grids must have at least the row
                ' and column counts indexed here. For example, Dgv_vAFR needs 12 columns and
                ' Dgv_EX_ADJ needs 16.
                Select Case ObjNameFull(Obj1)
                    Case ObjNameFull(.Dgv_vAFR)
                        Obj1.Rows(0).Cells(11).Style.BackColor = iMarkBack

                        Obj1.Rows(0).Cells(11).Style.ForeColor = iMarkFore
                    Case ObjNameFull(.Dgv_EX_ADJ)
                        Obj1.Rows(0).Cells(15).Style.BackColor = iMarkBack
                        Obj1.Rows(1).Cells(15).Style.BackColor = iMarkBack

                        Obj1.Rows(0).Cells(15).Style.ForeColor = iMarkFore
                        Obj1.Rows(1).Cells(15).Style.ForeColor = iMarkFore
                    Case ObjNameFull(.Dgv_EctStrt_Add)
                        ' Addresses the form's grid directly rather than Obj1; it is the same
                        ' control because this Case matched Obj1's name.
                        .Dgv_EctStrt_Add.Rows(2).Cells(0).Style.BackColor = iMarkBack
                        .Dgv_EctStrt_Add.Rows(2).Cells(0).Style.ForeColor = iMarkFore
                        .Dgv_EctStrt_Add.Rows(2).Cells(0).Style.SelectionBackColor = iMarkBack
                        .Dgv_EctStrt_Add.Rows(2).Cells(0).Style.SelectionForeColor = iMarkFore
                    Case ObjNameFull(.Dgv_AFR_Dat1)
                        ' For this grid no cells are styled here. Its sub colors are stored in
                        ' _____ColorAfr instead, and only Dgv_AFR_Dat1 of the four AFR grids does
                        ' this.
                        _____ColorAfr.Color_AfrYes = iSBack
                        _____ColorAfr.Color_AfrFore = iSFore
                        ' Color_AfrNo is the fore color with 70 added to each channel, wrapping at
                        ' 256. For example, a channel of 200 becomes 14 and a channel of 100
                        ' becomes 170.
                        _____ColorAfr.Color_AfrNo = Color.FromArgb((_____ColorAfr.Color_AfrFore.R + 70) Mod 256, (_____ColorAfr.Color_AfrFore.G + 70) Mod 256, (_____ColorAfr.Color_AfrFore.B + 70) Mod 256)

                End Select

            End If

        End With
    End Sub
    ''' <summary>
    ''' Each palette index owns a fixed list of controls. An index above 11 matches no Case and
    ''' changes nothing.
    ''' </summary>
    Public Sub __whichDgvColor_SetupIndex(nColor As Byte)
        With FrmMain
            Select Case nColor
                Case 0
                    __whichDgvColor_Setup(.Dgv_Oil_Time1, nColor, Nothing)
                    __whichDgvColor_Setup(.Dgv_Oil_Time2, nColor, Nothing)
                    __whichDgvColor_Setup(.Dgv_Oil_Time3, nColor, Nothing)
                    __whichDgvColor_Setup(.Dgv_Oil_Time4, nColor, Nothing)
                Case 1
                    __whichDgvColor_Setup(.Dgv_Oil_Angle1, nColor, Nothing)
                    __whichDgvColor_Setup(.Dgv_Oil_Angle2, nColor, Nothing)
                    __whichDgvColor_Setup(.Dgv_Oil_Angle3, nColor, Nothing)
                    __whichDgvColor_Setup(.Dgv_Oil_Angle4, nColor, Nothing)
                Case 2
                    __whichDgvColor_Setup(.Dgv_Ign_Angle1, nColor, Nothing)
                    __whichDgvColor_Setup(.Dgv_Ign_Angle2, nColor, Nothing)
                    __whichDgvColor_Setup(.Dgv_Ign_Angle3, nColor, Nothing)
                    __whichDgvColor_Setup(.Dgv_Ign_Angle4, nColor, Nothing)
                Case 3
                    __whichDgvColor_Setup(.Dgv_Ign_Time1, nColor, Nothing)
                    __whichDgvColor_Setup(.Dgv_Ign_Time2, nColor, Nothing)
                    __whichDgvColor_Setup(.Dgv_Ign_Time3, nColor, Nothing)
                    __whichDgvColor_Setup(.Dgv_Ign_Time4, nColor, Nothing)
                Case 4
                    __whichDgvColor_Setup(.Dgv_AFR_Dat1, nColor, Nothing)
                    __whichDgvColor_Setup(.Dgv_AFR_Dat2, nColor, Nothing)
                    __whichDgvColor_Setup(.Dgv_AFR_Dat3, nColor, Nothing)
                    __whichDgvColor_Setup(.Dgv_AFR_Dat4, nColor, Nothing)
                Case 5
                    __whichDgvColor_Setup(.Dgv_ECT_INJ, nColor, Nothing)
                Case 6
                    __whichDgvColor_Setup(.Dgv_ECT_IGN, nColor, Nothing)
                Case 7
                    __whichDgvColor_Setup(.Dgv_MAP_INJ, nColor, Nothing)
                Case 8
                    ' Only Dgv_Idle_Limit1 brings its group box. The other three idle-limit grids
                    ' are styled without one.
                    __whichDgvColor_Setup(.Dgv_Idle_Limit1, nColor, .GrpIdleLimit)
                    __whichDgvColor_Setup(.Dgv_Idle_Limit2, nColor, Nothing)
                    __whichDgvColor_Setup(.Dgv_Idle_Limit3, nColor, Nothing)
                    __whichDgvColor_Setup(.Dgv_Idle_Limit4, nColor, Nothing)
                    'add Controls
                    For i = 1 To 4
                        __whichDgvColor_Setup(Dgv_AutoShift(i), nColor, GrpAutoShift)
                        __whichDgvColor_Setup(Dgv_Four_Spare(i), nColor, Grp_Four_Spare)
                        __whichDgvColor_Setup(Nothing, nColor, GrpFourConfig(i))
                    Next
                Case 9
                    __whichDgvColor_Setup(.Dgv_Option, nColor, .GrpOtherOptions)
                    __whichDgvColor_Setup(.Dgv_Ect_Motor, nColor, .GrpEctMotor)
                    __whichDgvColor_Setup(.Dgv_EctStrt_Add, nColor, .GrpStrtAdd)
                    __whichDgvColor_Setup(.Dgv_IAT_INJ, nColor, .GrpIatInj)
                    __whichDgvColor_Setup(.Dgv_Map_Motor, nColor, .GrpMapMotor)
                    __whichDgvColor_Setup(.Dgv_EX_ADJ, nColor, .GrpExAdj)
                Case 10
                    __whichDgvColor_Setup(.Dgv_vAFR, nColor, .GrpVAFR)
                    __whichDgvColor_Setup(.Dgv_vECT, nColor, .GrpVEct)
                    __whichDgvColor_Setup(.Dgv_vIAT, nColor, .GrpVIat)
                    __whichDgvColor_Setup(.Dgv_vMAP, nColor, .GrpVMap)
                    __whichDgvColor_Setup(.Dgv_Tps_Option, nColor, .GrpTpsOption)
                    __whichDgvColor_Setup(.Dgv_Rpm_Option, nColor, .GrpRpmOption)
                    __whichDgvColor_Setup(.Dgv_Chg, nColor, .GrpChg)
                Case 11
                    __whichDgvColor_Setup(Dgv_Spare_Built_in, nColor, Grp_Spare_Built_in)
                    ' These calls pass Nothing as the grid, so only the group box colors are set,
                    ' and for GrpInfo the InfoNeedPassword label as well.
                    __whichDgvColor_Setup(Nothing, nColor, .GrpInfo)
                    __whichDgvColor_Setup(Nothing, nColor, .GrpSetup)
                    __whichDgvColor_Setup(Nothing, nColor, .GrpAFR_Setup)
                    __whichDgvColor_Setup(Nothing, nColor, .GrpSoftSettings)
                    __whichDgvColor_Setup(Dgv_One_Spare, nColor, Grp_One_Spare)
            End Select
        End With
    End Sub
#End Region
End Module
