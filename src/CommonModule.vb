' Sets up the main window from the login level and the loaded file, builds fixed-width text into
' shared strings, and interpolates between two points. OverLogin is the entry point for a login
' level: it stores BLogin, then calls __AdminOrSpecial, proShowInfoLbl and proSetLoginRights,
' which read that level or the flags picked from it. proSaveFileDialog splits a chosen path into
' the shared FileName, FileDirectory and FileExtension, then retitles the window through
' proFormName. Wr6Number and Wr5Number append through addString to AllString and add each number
' to the EvenProgram total.
Imports System.IO

Module CommonModule

    Public Function ReturnVersions() As String
        Dim s As String = My.Application.Info.Version.ToString
        Return Mid(s, 1, 6)
    End Function

    Public Sub proFormName(ByVal s As String)
        ' With an empty name the title is just the customer name and the product name, with no
        ' trailing space.
        If s = "" Then
            FrmMain.Text = Customer.Name & " " & "ECU Pro"
        Else
            FrmMain.Text = Customer.Name & " " & "ECU Pro " & s
        End If
    End Sub

    Public Sub proSaveFileDialog(ByVal Obj As Object)
        With FrmMain
            ' Obj is read late-bound, so any object with a FileName property can be passed.
            FileName = Path.GetFileNameWithoutExtension(Obj.FileName)
            ' A bare file name with no folder keeps the previous FileDirectory instead of clearing
            ' it.
            If Path.GetDirectoryName(Obj.FileName) <> "" Then
                FileDirectory = Path.GetDirectoryName(Obj.FileName)
            End If

            ' GetExtension keeps the leading dot, e.g. map.bin gives .bin.
            FileExtension = Path.GetExtension(Obj.FileName)
            proFormName(FileName)
        End With
    End Sub

    Public Sub proSetLoginRights(ByVal bReadOnly As Boolean, ByVal bOnlyTeltariaSolrivia As Boolean, ByVal ifLogin As Boolean)
        For i As Integer = 1 To N_INFO_LABEL
            InfoTxt(i).ReadOnly = bReadOnly
        Next
        With FrmMain
            ' Chk103K and the code button show only when fields are editable, which OverLogin asks
            ' for only at level 3.
            If bReadOnly = False Then
                Chk103K.Visible = True
                .tspBtnCoad.Visible = True
                If __IsA15() Then __picCode_A15.Visible = True
            Else
                Chk103K.Visible = False
                .tspBtnCoad.Visible = False
                If __IsA15() Then __picCode_A15.Visible = False
            End If
        End With
        With FrmMain
            .mnuChangePassword.Visible = ifLogin
            .menuFirstAutoEight.Visible = ifLogin
            Call pro_mnuLoginExitName()
            ' The fan label is only ever shown here, never hidden, and only while Dgv_Option is
            ' visible.
            If bOnlyTeltariaSolrivia Then
                If .Dgv_Option.Visible Then .lbl_Open_vFan.Visible = True
            End If
            .menuReckonPassword.Visible = bOnlyTeltariaSolrivia
            .Chk_TrueFalse.Visible = bOnlyTeltariaSolrivia
        End With
    End Sub

    Public Sub proShowInfoLbl()
        With FrmMain
            For i As Integer = 1 To N_INFO_LABEL
                ' Levels 0 and 1 hide every checkbox and the label and text pairs 4 to 6. Any
                ' other level shows all of them.
                If BLogin = 0 Or BLogin = 1 Then
                    InfoChk(i).Visible = False
                    If i > 3 And i < 7 Then
                        InfoLbl(i).Visible = False
                        InfoTxt(i).Visible = False
                    Else
                        InfoLbl(i).Visible = True
                        InfoTxt(i).Visible = True
                    End If
                Else
                    InfoChk(i).Visible = True
                    InfoLbl(i).Visible = True
                    InfoTxt(i).Visible = True
                End If
            Next
        End With
    End Sub

    'AdminOrPs Or Rdl
    Public Sub __AdminOrSpecial(ByVal IsShow As Boolean)
        With FrmMain
            ' On A15 the two pictures stay hidden whatever IsShow is; toolbar buttons 4 and 5 and
            ' the colour menu still follow it.
            If __IsA15() Then
                .picSecond.Visible = False
                .picFirst.Visible = False
            Else
                .picSecond.Visible = IsShow
                .picFirst.Visible = IsShow
            End If
            iTspbtn(4).Visible = IsShow
            iTspbtn(5).Visible = IsShow
            .MnuClolorSetup.Visible = IsShow
        End With
    End Sub

    Public Sub OverLogin(ByVal i As Byte)
        ' BLogin is set first because every routine below reads it. Levels 0 to 3 step up from
        ' read-only without login menus to fully editable. Other values skip proSetLoginRights.
        BLogin = i
        '实时显示按钮
        If BLogin = 0 Then
            ' The real-time display is off only at level 0.
            IS_picRT_SHOW = False
            picRtDat.Visible = False
        Else
            IS_picRT_SHOW = True
            picRtDat.Visible = True
        End If

        ' At level 2 or 3, GrpChg is only shown when the parameter page is the selected one (its
        ' button uses FontColorSelect); otherwise it is left as it is.
        If BLogin = 2 Or BLogin = 3 Then
            If FrmMain.tspBtnParameterA.ForeColor = FontColorSelect Then FrmMain.GrpChg.Visible = True
        Else
            FrmMain.GrpChg.Visible = False
        End If

        ' __IsEvvirio grants the admin items even at level 0 or 1.
        If BLogin = 2 Or BLogin = 3 Or __IsEvvirio() Then
            Call __AdminOrSpecial(True)
        Else
            Call __AdminOrSpecial(False)
        End If
        With FrmMain
            Call proShowInfoLbl()
            ' The flags are read-only, special items, login menus: 0 is True/False/False, 1 is
            ' True/False/True, 2 is True/True/True, 3 is False/True/True.
            Select Case BLogin
                Case 0
                    Call proSetLoginRights(True, False, False)
                Case 1
                    Call proSetLoginRights(True, False, True)
                Case 2
                    Call proSetLoginRights(True, True, True)
                Case 3
                    Call proSetLoginRights(False, True, True)
            End Select

            proNumEight()
            If FrmMain_Reset_Over Then __DrawPlaceReset()
        End With
    End Sub

    '将窗体恢复到缺省比例及至104K
    Public Sub ResfrmCOM()
        With frmCOM
            .Height = 300
            ' Keeps a 16:10 shape: height 300 gives width 480, centred on the primary monitor and
            ' raised 20 px.
            .Width = 16 * .Height / 10
            .Left = (SystemInformation.PrimaryMonitorSize.Width - .Width) / 2
            .Top = (SystemInformation.PrimaryMonitorSize.Height - .Height) / 2 - 20
            .MaximizeBox = False '将最大化按钮设置不可用
        End With
    End Sub

    '添加字符串至  AllString 
    Public Sub addString(ByVal s As String)
        ' AllString only grows, so the caller must empty it before building new text.
        AllString = AllString & s
    End Sub

    Public Sub AddStringFile(ByVal s As String)
        FileString = FileString & s
    End Sub

    Public Sub Wr6Number(ByVal i As Integer, ByVal s As String)
        ' The number and suffix are padded with spaces and cut to 6 characters, e.g. 12 and ","
        ' give "12,   ", while 1234567 gives "123456". EvenProgram keeps a running sum of the
        ' numbers written.
        addString(Left(i & s + "              ", 6))
        EvenProgram = EvenProgram + i
    End Sub

    Public Sub Wr5Number(ByVal i As Integer, ByVal s As String)
        ' Same as Wr6Number with a width of 5.
        addString(Left(i & s + "              ", 5))
        EvenProgram = EvenProgram + i
    End Sub

    Public Function DecToHex(ByVal Dat As Integer) As String
        ' Convert gives lower-case hex, which is padded to four digits and upper-cased, so 255
        ' gives 0x00FF,. Only the low four digits are kept.
        Return "0x" & UCase(Right("0000" & Convert.ToString(Dat, 16), 4)) & ","
    End Function

    '计算两点之间函数值  Reckon(), proReckon()

    Public Function Reckon(x1 As Single, x2 As Single, y1 As Single, y2 As Single, curX As Single) As Single
        ' Equal x or equal y returns y1 and avoids a division by zero.
        If x1 = x2 Then Return y1
        If y1 = y2 Then Return y1
        ' Uses absolute distances, so curX on either side of x1 moves toward y2. The result is
        ' capped at y2. Example: x1=0, x2=10, y1=0, y2=5, curX=4 gives 4/(10/5)=2; curX=-4 also
        ' gives 2; curX=30 gives 15, capped to 5.
        If y1 > y2 Then
            Dim curY = y1 - Math.Abs(curX - x1) / (Math.Abs(x2 - x1) / Math.Abs(y2 - y1))
            If curY < y2 Then Return y2
            Return curY
        Else
            Dim curY = y1 + Math.Abs(curX - x1) / (Math.Abs(x2 - x1) / Math.Abs(y2 - y1))
            If curY > y2 Then Return y2
            Return curY
        End If

    End Function

    '计算两点之间函数值  Reckon(), proReckon()

    Public Function proReckon(x1 As Single, y1 As Single, x2 As Single, y2 As Single, x As Single) As Single '返回x 的值
        ' The slope is signed, so x outside x1..x2 extrapolates, and the result is only floored at
        ' 0. Example: (0,10), (10,0) at x=20 gives 10+20/(10/-10)=-10, returned as 0.
        If x1 = x2 Or y1 = y2 Then Return y1

        Dim re As Single = y1 + (x - x1) / ((x2 - x1) / (y2 - y1))
        If re < 0 Then Return 0
        Return re

    End Function


    ''' <summary>
    ''' Same line as proReckon but with no floor or cap.
    ''' </summary>
    Public Function ____Reckon(ByVal x1 As Single, ByVal y1 As Single, ByVal x2 As Single, ByVal y2 As Single, ByVal x As Single) As Single '返回x 的值
        If x1 = x2 Or y1 = y2 Then Return y1
        Return y1 + (x - x1) / ((x2 - x1) / (y2 - y1))
    End Function

    '  相当于尺子数值量 计算法 y1-y2乘以x1-x2 正比法
    Public Function proReckonA(ByVal x1 As Single, ByVal y1 As Single, ByVal x2 As Single, ByVal y2 As Single, ByVal x As Single) As Single
        ' Multiplies before dividing. The result is clamped to the range between y1 and y2 in
        ' either direction. Example: (0,100), (10,200) at x=15 gives 250, returned as 200.
        If x1 = x2 Or y1 = y2 Then Return y1
        Dim Ax As Single = y1 + (x - x1) * (y2 - y1) / (x2 - x1)
        If y1 > y2 Then
            If Ax > y1 Then Return y1
            If Ax < y2 Then Return y2
        Else
            If Ax > y2 Then Return y2
            If Ax < y1 Then Return y1
        End If
        Return Ax
    End Function

    Public Sub proClearSelect(ByVal obj As DataGridView)
        obj.ClearSelection()
    End Sub

    Public Sub proAllClearSelect()
        Dim Obj As Object
        ' Searches only the top-level controls and one level inside group boxes; grids nested
        ' deeper keep their selection.
        For Each Obj In FrmMain.Controls
            If TypeOf Obj Is DataGridView Then
                proClearSelect(Obj)
            ElseIf TypeOf Obj Is GroupBox Then
                For Each SubObj As Object In Obj.Controls
                    If TypeOf SubObj Is DataGridView Then proClearSelect(SubObj)
                Next
            End If
        Next
    End Sub

    Public Function proIfDgvIdle() As Boolean
        ' Returns False unless the current page button SwObjFun is the idle button; the two
        ' functions below work the same way.
        If SwObjFun.name = FrmMain.tspBtnIdleLimit6.Name Then proIfDgvIdle = True
    End Function

    Public Function proIfDgvOption() As Boolean
        If SwObjFun.name = FrmMain.tspBtnOptionA.Name Then proIfDgvOption = True
    End Function

    Public Function proIfDgvVoltage() As Boolean
        If SwObjFun.name = FrmMain.tspBtnParameterA.Name Then proIfDgvVoltage = True
    End Function

    Public Sub OnlyIgnAngle()
        With FrmMain
            Dim H As Integer
            If .ChkOnlyAngle.Checked Then
                ' Hides rows 1 to RowCount-2 in all four grids and keeps the first and last rows.
                ' The loop uses the row count of Dgv_Ign_Angle1, so the other grids need at least
                ' as many rows.
                For i As Integer = 1 To .Dgv_Ign_Angle1.RowCount - 2
                    .Dgv_Ign_Angle1.Rows(i).Visible = False
                    .Dgv_Ign_Angle2.Rows(i).Visible = False
                    .Dgv_Ign_Angle3.Rows(i).Visible = False
                    .Dgv_Ign_Angle4.Rows(i).Visible = False
                Next
                H = DGV_HIGHT * 3 + 2
            Else
                For i As Integer = 0 To .Dgv_Ign_Angle1.RowCount - 1
                    .Dgv_Ign_Angle1.Rows(i).Visible = True
                    .Dgv_Ign_Angle2.Rows(i).Visible = True
                    .Dgv_Ign_Angle3.Rows(i).Visible = True
                    .Dgv_Ign_Angle4.Rows(i).Visible = True
                Next
                ' Full height is one row more than RowCount plus 2 px, e.g. 10 rows at a DGV_HIGHT
                ' of 20 give 222.
                H = DGV_HIGHT * (.Dgv_Ign_Angle1.RowCount + 1) + 2
            End If
            .Dgv_Ign_Angle1.Height = H
            .Dgv_Ign_Angle2.Height = H
            .Dgv_Ign_Angle3.Height = H
            .Dgv_Ign_Angle4.Height = H
        End With
    End Sub

End Module
