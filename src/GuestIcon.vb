' Chooses the images on the main form's toolbar buttons, function labels and number labels
' according to the theme tests __IsEvvirio and __IsA15. Toolbar icons all pass through
' ____DrawReset.___picScaleZoom with the same arguments, 1000 and ICON_HEIGHT. Label backgrounds
' are either single resources or three pieces joined by imgMerge.MergeImages to the label's width.
' The selection helpers set a label's ForeColor first and then call __TspBackImage, which reads
' that colour back to pick the background. Both theme tests return a constant False here, so
' callers take their default branches.
Imports System.Drawing
Imports System.Runtime.InteropServices
Imports System.Windows.Forms.LinkLabel
Module GuestIcon
    ''' <summary>
    ''' Height passed to every toolbar icon scaling call in this module; a Byte, so it must stay
    ''' within 0 to 255.
    ''' </summary>
    Public Const ICON_HEIGHT As Byte = 28
    Sub ____SetGuestIcon()
        With FrmMain
            If __IsEvvirio() Then
                .tspBtnOpen.Image = ____DrawReset.___picScaleZoom(My.Resources.OpenEvvirio, 1000, ICON_HEIGHT)
                .tspBtnSave.Image = ____DrawReset.___picScaleZoom(My.Resources.SaveEvvirio, 1000, ICON_HEIGHT)
                .tspBtnSaveAS.Image = ____DrawReset.___picScaleZoom(My.Resources.SaveASEvvirio, 1000, ICON_HEIGHT)
                .tspBtnRead.Image = ____DrawReset.___picScaleZoom(My.Resources.ReadCurEvvirio, 1000, ICON_HEIGHT)
                .tspBtnSend.Image = ____DrawReset.___picScaleZoom(My.Resources.SendCurEvvirio, 1000, ICON_HEIGHT)
                .tspBtnReadAll.Image = ____DrawReset.___picScaleZoom(My.Resources.ReadAllEvvirio, 1000, ICON_HEIGHT)
                .tspBtnSendAll.Image = ____DrawReset.___picScaleZoom(My.Resources.SendAllEvvirio, 1000, ICON_HEIGHT)
                .tspBtnReset.Image = ____DrawReset.___picScaleZoom(My.Resources.ResetEvvirio, 1000, ICON_HEIGHT)
                ' The menu icons are replaced only for the Evvirio theme; the other branch leaves
                ' the menu images as they are.
                LanguageSetup.__SetupEvvirioMenuIcon()
            Else
                .tspBtnOpen.Image = ____DrawReset.___picScaleZoom(My.Resources.OPEN, 1000, ICON_HEIGHT)
                .tspBtnSave.Image = ____DrawReset.___picScaleZoom(My.Resources.Save, 1000, ICON_HEIGHT)
                .tspBtnSaveAS.Image = ____DrawReset.___picScaleZoom(My.Resources.SaveAS, 1000, ICON_HEIGHT)
                .tspBtnRead.Image = ____DrawReset.___picScaleZoom(My.Resources.ReadCur, 1000, ICON_HEIGHT)
                .tspBtnSend.Image = ____DrawReset.___picScaleZoom(My.Resources.SendCur, 1000, ICON_HEIGHT)
                .tspBtnReadAll.Image = ____DrawReset.___picScaleZoom(My.Resources.ReadAll, 1000, ICON_HEIGHT)
                .tspBtnSendAll.Image = ____DrawReset.___picScaleZoom(My.Resources.SendAll, 1000, ICON_HEIGHT)
                .tspBtnReset.Image = ____DrawReset.___picScaleZoom(My.Resources.reset, 1000, ICON_HEIGHT)
            End If
            ' tspBtnCoad is set after the If, so it gets the same image under either theme.
            .tspBtnCoad.Image = ____DrawReset.___picScaleZoom(My.Resources.textcsrc, 1000, ICON_HEIGHT)
        End With
    End Sub
    '=========================
    Sub __tspBtnOpenCloseIcon(s As String)
        '---------------------------
        'OFF;ERROR;NORM;CHECK
        With FrmMain.tspBtnOpenClose
            ' s is matched case-sensitively against "OFF", "ERROR", "NORM" and "CHECK". Any other
            ' value, such as "off", matches no Case, and the button keeps its current image.
            If __IsEvvirio() Then
                Select Case (s)
                    ' A failed connection and a closed one show the same icon.
                    Case "OFF", "ERROR"
                        .Image = ____DrawReset.___picScaleZoom(My.Resources.COM_OFFEvvirio, 1000, ICON_HEIGHT)
                    Case "NORM"
                        .Image = ____DrawReset.___picScaleZoom(My.Resources.COM_ONEvvirio, 1000, ICON_HEIGHT)
                    Case "CHECK"
                        .Image = ____DrawReset.___picScaleZoom(My.Resources.COM_NOEvvirio, 1000, ICON_HEIGHT)
                End Select
            Else
                Select Case (s)
                    Case "OFF", "ERROR"
                        .Image = ____DrawReset.___picScaleZoom(My.Resources.COM_OFF, 1000, ICON_HEIGHT)
                        ' The A15 menu entry at index 9 follows the connection state only outside
                        ' the Evvirio theme.
                        If __IsA15() Then
                            __picMenu_A15(9).BackgroundImage = My.Resources.A15_Menu_COM_OFF
                        End If

                    Case "NORM"
                        .Image = ____DrawReset.___picScaleZoom(My.Resources.COM_ON, 1000, ICON_HEIGHT)
                        If __IsA15() Then
                            __picMenu_A15(9).BackgroundImage = My.Resources.A15_Menu_COM_ON
                        End If
                    Case "CHECK"
                        .Image = ____DrawReset.___picScaleZoom(My.Resources.COM_NO, 1000, ICON_HEIGHT)
                        If __IsA15() Then
                            __picMenu_A15(9).BackgroundImage = My.Resources.A15_Menu_COM_NO
                        End If
                End Select
            End If
        End With
    End Sub
    '=========================
    Sub __EvvirioMenuIcon(Obj As ToolStripMenuItem)
        '--------------
        Obj.BackgroundImage = imgMerge.MergeImages(My.Resources.FunNoLeftEvvirio, My.Resources.FunNoMidEvvirio, My.Resources.FunNoRightEvvirio, Obj.Width)

    End Sub
    '=========================
    Sub __TspBackImage(Obj As ToolStripLabel)
        ' Evvirio labels get a three-piece background stretched to the label's current width, so
        ' it must be rebuilt after the label is resized.
        If __IsEvvirio() Then
            ' The label's selection state is read from its text colour, so the caller must set
            ' ForeColor to FontColorSelect or FontColorUnSelect before calling.
            If Obj.ForeColor = FontColorSelect Then
                Obj.BackgroundImage = imgMerge.MergeImages(My.Resources.FunYesLeftEvvirio, My.Resources.FunYesMidEvvirio, My.Resources.FunYesRightEvvirio, Obj.Width)
            Else
                Obj.BackgroundImage = imgMerge.MergeImages(My.Resources.FunNoLeftEvvirio, My.Resources.FunNoMidEvvirio, My.Resources.FunNoRightEvvirio, Obj.Width)
            End If
        Else
            If Obj.ForeColor = FontColorSelect Then
                Obj.BackgroundImage = My.Resources.btnBack
            Else
                Obj.BackgroundImage = My.Resources.btnBackNo
            End If
            ' The A15 button handling runs only in the non-Evvirio branch.
            __A15Btn(Obj)
        End If
    End Sub
    '=========================
    Sub __TspBackImageAll()
        ' Only ToolStripLabel items are restyled; buttons, separators and other item types on the
        ' strip are passed over.
        For Each Item In FrmMain.tspFunction.Items
            If TypeOf Item Is ToolStripLabel Then
                Dim Str As String = Item.name
                __TspBackImage(CType(Item, ToolStripLabel))
            End If
        Next
        ' The second loop gives the labels on TspDown the same treatment as those on tspFunction.
        For Each Item In TspDown.Items
            If TypeOf Item Is ToolStripLabel Then
                __TspBackImage(CType(Item, ToolStripLabel))
            End If
        Next

    End Sub
    '-------------------------------
    Sub proSelect(sender As Object, IsShow As Boolean)
        ' sender is late-bound, so it must be an object with a ForeColor property that
        ' __TspBackImage accepts as a ToolStripLabel.
        If IsShow = True Then
            sender.ForeColor = FontColorSelect
        Else
            sender.ForeColor = FontColorUnSelect
        End If
        ' Runs after the colour is set, because __TspBackImage decides selected or not from
        ' ForeColor.
        __TspBackImage(sender)
    End Sub
    Sub proSelectNumberLabel(sender As Object, IsShow As Boolean)
        ' Under the Evvirio theme the text stays in the unselected colour, and only the background
        ' image shows the state.
        If __IsEvvirio() Then
            If IsShow = True Then
                sender.BackgroundImage = My.Resources.numberYesEvvirio
            Else
                sender.BackgroundImage = My.Resources.numberNoEvvirio
            End If
            sender.ForeColor = FontColorUnSelect
        Else
            ' In the default theme both the image and the text colour change with IsShow. For
            ' example, IsShow = True gives numberYes with FontColorSelect.
            If IsShow = True Then
                sender.BackgroundImage = My.Resources.numberYes
            Else
                sender.BackgroundImage = My.Resources.numberNo
            End If
            If IsShow = True Then
                sender.ForeColor = FontColorSelect
            Else
                sender.ForeColor = FontColorUnSelect
            End If
            If __IsA15() Then
                Call __A15_ShowNumber(sender)
            End If
        End If
    End Sub
    '----------
    Function __IsEvvirio() As Boolean
        ' A constant False, so every theme test in the program takes its non-Evvirio path.
        Return False
    End Function
    '=================================
    Function __IsA15() As Boolean
        Return False
    End Function
    '=================================
    ' The idle actuator of this build is a step motor ("Motor(±STEP)"), not a solenoid.
    Function __IsMotorSolenoid() As Boolean
        Return False
    End Function

    '====================Function:__IsA15_Voltage===========================
    '	Abstract:
    '	True IF dgv is voltage data.
    '	Parameters:
    '		iDgv:	Input parameter.
    '
    '==========================================================================
    Function __IsA15_Voltage(iDgv As DataGridView) As Boolean
        ' Non-A15 setups return False before any grid is compared.
        If __IsA15() = False Then Return False
        With FrmMain
            ' Grids are compared by the name UartDatRx.ObjName gives them. A True result needs the
            ' name of iDgv to equal one of the four fixed voltage grids or element 1 of
            ' Dgv_AutoShift or Dgv_Four_Spare.
            Select Case UartDatRx.ObjName(iDgv)
                Case UartDatRx.ObjName(.Dgv_vAFR),
                    UartDatRx.ObjName(.Dgv_vECT),
                    UartDatRx.ObjName(.Dgv_vIAT),
                    UartDatRx.ObjName(.Dgv_vMAP),
                    UartDatRx.ObjName(____AddControls.Dgv_AutoShift(1)),
                    UartDatRx.ObjName(____AddControls.Dgv_Four_Spare(1))
                    Return True
                Case Else
                    Return False
            End Select
        End With
    End Function
End Module
