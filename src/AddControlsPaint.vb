' Handles toolbar button clicks by choosing panels on FrmMain. Each handler stores its sender in a
' module-level variable (SwiTspbtn or SwObjOtherDown), then calls proSW2_Select once for each
' candidate button, passing that button's paired group box. Option Strict Off is needed because
' the sender is typed as Object and its name is read through late binding.
Option Strict Off
Imports System.Windows.Forms
Imports NaitoDll

Module AddControlsPaint

    '下面的為 Toolbar 控件的程式
    '1.处理Click事件的程序
    Public SwiTspbtn As Object = iTspbtn(0) '默認值

    Public Sub iTspbtn_Click(sender As Object, e As EventArgs)
        __iTspbtn(sender)

    End Sub
    Public Sub iTspDownbtn_Click(sender As Object, e As EventArgs)
        proTSP_OtherDown(sender)

    End Sub
    '2.处理Click事件
    Public Sub proTSP_OtherDown(Obj As Object)

        With FrmMain

        SwObjOtherDown = Obj
        '顯示TspBtnDown元件的Sheet
        proSW2_Select(Obj, TspBtnDown(0), .GrpEctMotor)
        proSW2_Select(Obj, TspBtnDown(1), .GrpStrtAdd)
        proSW2_Select(Obj, TspBtnDown(2), .GrpIatInj)
        proSW2_Select(Obj, TspBtnDown(3), .GrpMapMotor)
        proSW2_Select(Obj, TspBtnDown(4), .GrpExAdj)

        ' Sheets 5 to 7 can be selected, and their TspBtnDownJpg images shown, only when BLogin is
        ' 2 or 3. Any other value hides those three images and skips their selection.
        If BLogin = 2 Or BLogin = 3 Then '權限 2.工程模式 3.開機模式
            proSW2_Select(Obj, TspBtnDown(5), .GrpTpsOption)
            proSW2_Select(Obj, TspBtnDown(6), .GrpRpmOption)
            proSW2_Select(Obj, TspBtnDown(7), .GrpChg)

            proShow(TspBtnDownJpg(5))
            proShow(TspBtnDownJpg(6))
            proShow(TspBtnDownJpg(7))
        Else
            proUnShow(TspBtnDownJpg(5))
            proUnShow(TspBtnDownJpg(6))
            proUnShow(TspBtnDownJpg(7))

        End If
            ' Passes True exactly when Dgv_EX_ADJ is visible, as read after the selections above
            ' have run.
            If .Dgv_EX_ADJ.Visible = True Then
                __ShowExAdjTpsOrRpm(True)

            Else
                __ShowExAdjTpsOrRpm(False)

            End If

        End With
    End Sub


    '【讀取與顯示】
    '1.處理  iTspbtn Click 事件的程序
    Public Sub __iTspbtn(Obj As Object)
        Dim iStr As String = Obj.name
        With FrmMain
            SwiTspbtn = Obj

            ' When __IsA15 is true, the four value panels are shown without any selection, and the
            ' Tps and Rpm option panels are left untouched.
            If Not (__IsA15()) Then
                proSW2_Select(Obj, iTspbtn(0), .GrpVAFR)
                proSW2_Select(Obj, iTspbtn(1), .GrpVIat)
                proSW2_Select(Obj, iTspbtn(2), .GrpVEct)
                proSW2_Select(Obj, iTspbtn(3), .GrpVMap)
                proSW2_Select(Obj, iTspbtn(4), .GrpTpsOption)
                proSW2_Select(Obj, iTspbtn(5), .GrpRpmOption)

            Else
                proShow(.GrpVAFR)
                proShow(.GrpVIat)
                proShow(.GrpVEct)
                proShow(.GrpVMap)
            End If

        End With
    End Sub


End Module
