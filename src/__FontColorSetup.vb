Module __FontColorSetup
    Public Sub ResFont()
        With FrmMain
            ____SetupMainFont(FrmMain)          '设置主窗体的字体
            ____SetupMainFont(.MenuStrip) '设置主菜单的字体	menuStrip1

            ' Only top-level ToolStripMenuItem entries are handled here. The menus below are set
            ' one by one.
            For Each items In .MenuStrip.Items

                If TypeOf items Is ToolStripMenuItem Then
                    Dim S As String = items.name
                    ____SetupMainFont(items)
                End If
            Next

            ____SetupMainFont(.MenuFile)
            ____SetupMainFont(.MenuData)
            ____SetupMainFont(.MenuCom)
            ____SetupMainFont(.menuStudyTPS)
            ____SetupMainFont(.menuHelp)
            ____SetupMainFont(.tspMain)
            '设置主菜单的字体
            For i As Integer = 1 To 4
                ____SetupMainFont(____AddControls.GrpFourConfig(i))
            Next

            If __IsA15() Then
                ____SetupMainFontA15(.GrpSetup) '基本设置区域的字体	GrpSetup
                ____SetupMainFontA15(.GrpInfo) '实时信息区域的字体	GrpInfo
                ____SetupMainFontA15(.GrpAFR_Setup) '空燃比传感器区域的字体	GrpAFR_Setup
                ____SetupMainFontA15(.GrpSoftSettings) '软件设置区域的字体
            Else
                ____SetupMainFont(.GrpSetup) '基本设置区域的字体	GrpSetup
                ____SetupMainFont(.GrpInfo) '实时信息区域的字体	GrpInfo
                ____SetupMainFont(.GrpAFR_Setup) '空燃比传感器区域的字体	GrpAFR_Setup
                ____SetupMainFont(.GrpSoftSettings) '软件设置区域的字体
            End If

            '设置工具栏的字体
            ____SetupToolFont(.tspNumber) '设置工具栏tspNumber的字体
            ____SetupToolFont(.tspFunction) '设置工具栏 tspFunction的字体
            ____SetupToolFont(TspDown) ' 下方的工具条

            proTitleTextFont(.GrpVEct)
            proTitleTextFont(.GrpChg)
            proTitleTextFont(.GrpMapMotor)
            proTitleTextFont(.GrpEctMotor)
            proTitleTextFont(.GrpStrtAdd)
            proTitleTextFont(.GrpIatInj)
            proTitleTextFont(.GrpExAdj)

            proTitleTextFont(.GrpVAFR)
            proTitleTextFont(.GrpVIat)
            proTitleTextFont(.GrpVMap)

            proTitleTextFont(.GrpIdleLimit)

            proTitleTextFont(____AddControls.GrpAutoShift)
            proTitleTextFont(____AddControls.Grp_Four_Spare)
            proTitleTextFont(.GrpOtherOptions)
            proTitleTextFont(.GrpRpmOption)
            proTitleTextFont(.GrpTpsOption)
            For i As Integer = 1 To 4
                If __IsA15() Then
                    __A15_SetTabFont(____AddControls.GrpFourConfig(i))
                Else
                    proTitleTextFont(____AddControls.GrpFourConfig(i))
                End If
            Next

            ' Runs after the general title pass, so in this mode these groups get FontMain with
            ' the ForeColor set earlier, because proTitleTextFont changes only the font here.
            If __IsEvvirio() Then
                proTitleTextFont(.GrpAFR_Setup)
                proTitleTextFont(.GrpInfo)
                proTitleTextFont(____AddControls.Grp_Spare_Built_in)
                proTitleTextFont(.GrpSetup)
                proTitleTextFont(.GrpSoftSettings)
            End If
        End With

    End Sub
    '基本设置区域的GroupBox标题的字体	GrpSetup 
    Public Sub proTitleTextFont(Obj As GroupBox)

        ' Every branch sets FontMain, and only the colour differs. __IsEvvirio is tested first, so
        ' it wins if both modes report true.
        If __IsEvvirio() Then
            Obj.Font = FontMain
        ElseIf __IsA15() Then
            Obj.Font = FontMain
            Obj.ForeColor = Color.Black
        Else
            Obj.Font = FontMain
            Obj.ForeColor = FontColor_lbl
        End If

    End Sub

    ''' <summary>
    ''' Obj is late-bound. It needs a Font property, and a ForeColor property when __IsEvvirio is
    ''' true, or the call fails at run time.
    ''' </summary>
    Public Sub ____SetupMainFont(ByVal Obj As Object)
        Obj.Font = FontMain '设置主菜单的字体	menuStrip1
        If __IsEvvirio() Then
            Obj.ForeColor = txtForeColor
        End If
    End Sub
    Public Sub ____SetupMainFontA15(Obj As Object)
        Obj.Font = FontMain '设置主菜单的字体	menuStrip1
        Obj.ForeColor = Color.White
    End Sub

    ''' <summary>
    ''' Only the font is set, so tool strips keep their own colours.
    ''' </summary>
    Public Sub ____SetupToolFont(ByVal Obj As Object)
        Obj.Font = FontMain '设置主菜单的字体	menuStrip1
    End Sub

End Module
