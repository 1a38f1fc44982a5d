' Builds and lays out an image-based A15 front end: PictureBox buttons, dials and squares, plus
' two context menus, each of which forwards its clicks to an existing FrmMain toolbar or menu item
' through PerformClick. __A15Add creates the controls, names them from enum members and wires
' their handlers. __PlaceDraw_A15 then sizes and positions them from resource images scaled down
' by iiBei, using the module fields iLeft, iHeight and iTop as running layout cursors. __A15Btn
' and __A15_ShowNumber copy the selected state of FrmMain tool-strip labels onto the matching
' image buttons by swapping background images. __A15Add has to run before __PlaceDraw_A15 and
' before any handler fires, because everything else reads the control arrays it fills.
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Drawing.Drawing2D
Imports System.IO.Ports

Module ____A15_DrawAddControl
    ''' <summary>
    ''' Horizontal cursor for a row of menu buttons. It is reset to 0 before each row, and
    ''' __A15_PlaceMenuBtn advances it by each button's width plus 10.
    ''' </summary>
    Dim iLeft As Integer = 0
    ''' <summary>
    ''' Holds the height of the A15_Menu_More image at first, which every menu button divides by
    ''' iiBei. Later in __PlaceDraw_A15 it grows by 10 plus the RPM dial image height.
    ''' __A15_PlaceSquareBack and __A15_PlaceNumber declare locals of the same name that hide this
    ''' field.
    ''' </summary>
    Dim iHeight As Integer = 0
    ''' <summary>
    ''' Vertical cursor that __PlaceDraw_A15 sets to iHeight + 20 and later to iHeight / 2 + 20.
    ''' None of the placement methods shown here read it.
    ''' </summary>
    Dim iTop As Integer = 0
    ''' <summary>
    ''' Creates every A15 control once and wires its handler. No control gets a position or size
    ''' here; __PlaceDraw_A15 does that afterwards, reading the same arrays.
    ''' </summary>
    Public Sub __A15Add()
        ' Eleven menu buttons, indexes 0 to 10. __Menu_Click_A15 treats index 0 as the More menu,
        ' 10 as Help, and 1 to 9 as toolbar actions, so that position-to-action mapping depends on
        ' this count.
        For I = 0 To 10
            ____A15DrawTypeDef.__picMenu_A15(I) = New PictureBox
            ____DrawTypeDef.picBackLowest.Controls.Add(____A15DrawTypeDef.__picMenu_A15(I))
            ____A15DrawTypeDef.__picMenu_A15(I).Name = System.Enum.Parse(GetType(____A15DrawTypeDef.Enum_Menu_A15), I).ToString.Replace("_"c, " "c)
            ____A15DrawTypeDef.__picMenu_A15(I).Visible = True
            AddHandler ____A15DrawTypeDef.__picMenu_A15(I).Click, AddressOf __Menu_Click_A15
        Next

        ' The code button starts hidden. Its click simply forwards to FrmMain.tspBtnCoad.
        ____A15DrawTypeDef.__picCode_A15 = New PictureBox
        ____DrawTypeDef.picBackLowest.Controls.Add(____A15DrawTypeDef.__picCode_A15)
        AddHandler ____A15DrawTypeDef.__picCode_A15.Click, AddressOf ____picCode_Click_A15
        ____A15DrawTypeDef.__picCode_A15.Visible = False

        ' Each of the six dials is two boxes. The back box sits on picBackLowest and shows the
        ' dial image, while the child box is painted by __CircleRT_A15_Paint. Both get the same
        ' enum-derived name.
        For I = 0 To 5
            ____A15DrawTypeDef.A15_CircleBack(I) = New PictureBox
            ____DrawTypeDef.picBackLowest.Controls.Add(____A15DrawTypeDef.A15_CircleBack(I))
            ____A15DrawTypeDef.A15_CircleBack(I).Name = System.Enum.Parse(GetType(____A15DrawTypeDef.EnumCircleA15), I).ToString.Replace("_"c, " "c)
            ____A15DrawTypeDef.A15_CircleBack(I).Visible = True

            ____A15DrawTypeDef.A15_Circle(I) = New PictureBox
            ' The child is parented to its back box, not to picBackLowest, so its 0,0 position in
            ' __A15_PlaceCircle means the back box's top-left corner.
            ____A15DrawTypeDef.A15_CircleBack(I).Controls.Add(____A15DrawTypeDef.A15_Circle(I))
            ____A15DrawTypeDef.A15_Circle(I).Name = System.Enum.Parse(GetType(____A15DrawTypeDef.EnumCircleA15), I).ToString.Replace("_"c, " "c)
            ____A15DrawTypeDef.A15_Circle(I).Visible = True
            AddHandler ____A15DrawTypeDef.A15_Circle(I).Paint, AddressOf ____A15Draw.__CircleRT_A15_Paint
        Next


        ' Twelve function buttons. Their Names keep underscores because A15_FunBtn_Click compares
        ' against the stored Name, not any display text.
        For I = 0 To 11
            ____A15DrawTypeDef.A15_FunBtn(I) = New PictureBox
            ____DrawTypeDef.picBackLowest.Controls.Add(____A15DrawTypeDef.A15_FunBtn(I))
            ____A15DrawTypeDef.A15_FunBtn(I).Visible = True
            ____A15DrawTypeDef.A15_FunBtn(I).Name = System.Enum.Parse(GetType(____A15DrawTypeDef.EnumFunBtn_A15), I).ToString
            AddHandler ____A15DrawTypeDef.A15_FunBtn(I).Click, AddressOf A15_FunBtn_Click
        Next

        ' These eight buttons go into TspDownJpg rather than picBackLowest, so the Top of 0 set by
        ' __A15_PlaceDownBtn is measured inside that strip. Their clicks are handled by
        ' AddControlsPaint.iTspDownbtn_Click.
        For I = 0 To 7
            TypeDef_ControlsName.TspBtnDownJpg(I) = New PictureBox
            TypeDef_ControlsName.TspDownJpg.Controls.Add(TypeDef_ControlsName.TspBtnDownJpg(I))
            TypeDef_ControlsName.TspBtnDownJpg(I).Name = System.Enum.Parse(GetType(TypeDef_Controls.Enum_ToolDown_A15), I).ToString
            AddHandler TypeDef_ControlsName.TspBtnDownJpg(I).Click, AddressOf AddControlsPaint.iTspDownbtn_Click
        Next

        ' Four number buttons. A15_Number_Click maps index 0 to TspNo1, up to index 3 to TspNo4.
        For I = 0 To 3
            ____A15DrawTypeDef.A15_Number(I) = New PictureBox
            ____DrawTypeDef.picBackLowest.Controls.Add(____A15DrawTypeDef.A15_Number(I))
            ____A15DrawTypeDef.A15_Number(I).Visible = True
            ____A15DrawTypeDef.A15_Number(I).Name = System.Enum.Parse(GetType(____A15DrawTypeDef.EnumNumberA15), I).ToString
            AddHandler ____A15DrawTypeDef.A15_Number(I).Click, AddressOf A15_Number_Click
        Next

        ' Three square gauges, each a back box holding a child. Only the child gets an
        ' enum-derived Name.
        For I = 0 To 2
            ____A15DrawTypeDef.A15_SquareBack(I) = New PictureBox
            ____DrawTypeDef.picBackLowest.Controls.Add(____A15DrawTypeDef.A15_SquareBack(I))
            ____A15DrawTypeDef.A15_SquareBack(I).Visible = True
            ____A15DrawTypeDef.A15_Square(I) = New PictureBox
            ____A15DrawTypeDef.A15_SquareBack(I).Controls.Add(____A15DrawTypeDef.A15_Square(I))
            ____A15DrawTypeDef.A15_Square(I).Visible = True
            ____A15DrawTypeDef.A15_Square(I).Name = System.Enum.Parse(GetType(____A15DrawTypeDef.Enum_Square_A15), I).ToString
        Next
        'A15 Help ContextMenu
        ____A15DrawTypeDef.A15_Help_TALDAREN = New ContextMenuStrip
        ' The Help menu has four items, whose Names are what A15_Help_tsmi_Click matches. The Text
        ' is the same member name with spaces in place of underscores.
        ____A15DrawTypeDef.A15_Help_TALDAREN.Font = TypeDef_Font.Font_Tab_4
        For I = 0 To 3
            ____A15DrawTypeDef.A15_Help_tsmi(I) = New ToolStripMenuItem
            ____A15DrawTypeDef.A15_Help_TALDAREN.Items.Add(____A15DrawTypeDef.A15_Help_tsmi(I))
            ____A15DrawTypeDef.A15_Help_tsmi(I).Text = System.Enum.Parse(GetType(____A15DrawTypeDef.EnumHelp_A15), I).ToString.Replace("_"c, " "c)
            ____A15DrawTypeDef.A15_Help_tsmi(I).Name = System.Enum.Parse(GetType(____A15DrawTypeDef.EnumHelp_A15), I).ToString
            AddHandler ____A15DrawTypeDef.A15_Help_tsmi(I).Click, AddressOf A15_Help_tsmi_Click
        Next

        'A15 More Contextmenu
        ____A15DrawTypeDef.A15_More_TALDAREN = New ContextMenuStrip
        ____A15DrawTypeDef.A15_More_TALDAREN.Font = TypeDef_Font.Font_Tab_4
        ' The five More items get no click handler of their own. They act only as parents for the
        ' sub-menus added below.
        For I = 0 To 4
            ____A15DrawTypeDef.A15_More_tsmi(I) = New ToolStripMenuItem
            ____A15DrawTypeDef.A15_More_TALDAREN.Items.Add(____A15DrawTypeDef.A15_More_tsmi(I))
            ____A15DrawTypeDef.A15_More_tsmi(I).Text = System.Enum.Parse(GetType(____A15DrawTypeDef.EnumTALDAREN_More_A15), I).ToString.Replace("_"c, " "c)
            ____A15DrawTypeDef.A15_More_tsmi(I).Name = System.Enum.Parse(GetType(____A15DrawTypeDef.EnumTALDAREN_More_A15), I).ToString
        Next

        For I = 0 To 4
            ____A15DrawTypeDef.A15_More_Copy(I) = New ToolStripMenuItem
            ' The sub-menus hang off fixed entries of A15_More_tsmi: 0 reset, 1 port box, 2 copy,
            ' 3 test injector, 4 AFR. The More loop above must therefore run first, and the enum order
            ' must keep these positions.
            ____A15DrawTypeDef.A15_More_tsmi(2).DropDownItems.Add(____A15DrawTypeDef.A15_More_Copy(I))
            ' Besides turning underscores into spaces, every uppercase T in the member name is
            ' shown as a dot, wherever it appears. Name keeps the raw member name, and
            ' A15_More_Copy_Click matches on Name.
            ____A15DrawTypeDef.A15_More_Copy(I).Text = System.Enum.Parse(GetType(____A15DrawTypeDef.EnumTALDAREN_Copy_A15), I).ToString.Replace("_"c, " "c).Replace("T"c, "."c)
            ____A15DrawTypeDef.A15_More_Copy(I).Name = System.Enum.Parse(GetType(____A15DrawTypeDef.EnumTALDAREN_Copy_A15), I).ToString
            AddHandler ____A15DrawTypeDef.A15_More_Copy(I).Click, AddressOf A15_More_Copy_Click
        Next

        For I = 0 To 1
            ____A15DrawTypeDef.A15_More_AFR(I) = New ToolStripMenuItem
            ____A15DrawTypeDef.A15_More_tsmi(4).DropDownItems.Add(____A15DrawTypeDef.A15_More_AFR(I))
            ' In the displayed Text every 9 in the member name becomes a hyphen; Name stays
            ' unchanged. A15_More_AFR_Click treats index 0 specially and sends every other item to
            ' menuShowAFR.
            ____A15DrawTypeDef.A15_More_AFR(I).Text = System.Enum.Parse(GetType(____A15DrawTypeDef.EnumTALDAREN_AFR_A15), I).ToString.Replace("_"c, " "c).Replace("9"c, "-"c)
            ____A15DrawTypeDef.A15_More_AFR(I).Name = System.Enum.Parse(GetType(____A15DrawTypeDef.EnumTALDAREN_AFR_A15), I).ToString
            AddHandler ____A15DrawTypeDef.A15_More_AFR(I).Click, AddressOf A15_More_AFR_Click
        Next

        ' A single item under More entry 3, which forwards to FrmMain.menuTestInj.
        ____A15DrawTypeDef.A15_MoreTest_Inj = New ToolStripMenuItem
        ____A15DrawTypeDef.A15_More_tsmi(3).DropDownItems.Add(____A15DrawTypeDef.A15_MoreTest_Inj)
        ____A15DrawTypeDef.A15_MoreTest_Inj.Name = "Test_Injector"
        ____A15DrawTypeDef.A15_MoreTest_Inj.Text = "Test Injector"
        AddHandler ____A15DrawTypeDef.A15_MoreTest_Inj.Click, AddressOf A15_MoreTest_Inj_Click

        ' A single item under More entry 0, which forwards to FrmMain.tspBtnReset, the same action
        ' as menu button 8.
        ____A15DrawTypeDef.A15_MoreDat_Reset = New ToolStripMenuItem
        ____A15DrawTypeDef.A15_More_tsmi(0).DropDownItems.Add(____A15DrawTypeDef.A15_MoreDat_Reset)
        ____A15DrawTypeDef.A15_MoreDat_Reset.Name = "Restore_Factory_Data"
        ____A15DrawTypeDef.A15_MoreDat_Reset.Text = "Restore Factory Data"
        AddHandler ____A15DrawTypeDef.A15_MoreDat_Reset.Click, AddressOf A15_MoreDat_Reset_Click


        ' A port selector combo box, 75 pixels wide, hosted inside More entry 1. Its selection is
        ' copied one way to FrmMain.SwCom.
        ____A15DrawTypeDef.A15_SwCom = New ToolStripComboBox
        ____A15DrawTypeDef.A15_More_tsmi(1).DropDownItems.Add(____A15DrawTypeDef.A15_SwCom)
        ____A15DrawTypeDef.A15_SwCom.Width = 75
        AddHandler ____A15DrawTypeDef.A15_SwCom.SelectedIndexChanged, AddressOf A15_SwCom_SelectedIndexChanged

    End Sub
    ''' <summary>
    ''' Creates six labels and parents them to group boxes: four on FrmMain and two on
    ''' ____AddControls. Text, position and size are left to other code.
    ''' </summary>
    Public Sub __A15_Add_lbl()
        With FrmMain
            ____AddControls.A15_lbl_vAFR = New Label
            .GrpVAFR.Controls.Add(____AddControls.A15_lbl_vAFR)

            ____AddControls.A15_lbl_vEct = New Label
            .GrpVEct.Controls.Add(____AddControls.A15_lbl_vEct)

            ____AddControls.A15_lbl_vIat = New Label
            .GrpVIat.Controls.Add(____AddControls.A15_lbl_vIat)

            ____AddControls.A15_lbl_vMap = New Label
            .GrpVMap.Controls.Add(____AddControls.A15_lbl_vMap)

            ____AddControls.A15_lbl_AutoClutch = New Label
            ____AddControls.GrpAutoShift.Controls.Add(____AddControls.A15_lbl_AutoClutch)

            ____AddControls.A15_lbl_Back = New Label
            ____AddControls.Grp_Four_Spare.Controls.Add(____AddControls.A15_lbl_Back)

        End With
    End Sub
    ''' <summary>
    ''' Copies the A15 combo's selection to FrmMain.SwCom only when the two differ. An index of -1
    ''' clears FrmMain's selection. An index beyond FrmMain.SwCom's item count would throw
    ''' ArgumentOutOfRangeException, so both lists must hold the same ports in the same order.
    ''' </summary>
    Private Sub A15_SwCom_SelectedIndexChanged(sender As Object, e As System.EventArgs)
        With FrmMain.SwCom
            If ____A15DrawTypeDef.A15_SwCom.SelectedIndex <> .SelectedIndex Then .SelectedIndex = ____A15DrawTypeDef.A15_SwCom.SelectedIndex
        End With
    End Sub
    Public Sub A15_MoreTest_Inj_Click(sender As Object, e As System.EventArgs)
        FrmMain.menuTestInj.PerformClick()
    End Sub
    Public Sub A15_MoreDat_Reset_Click(sender As Object, e As System.EventArgs)
        FrmMain.tspBtnReset.PerformClick()
    End Sub
    ''' <summary>
    ''' Item 0 opens the poor-AFR view, and any other sender opens the normal AFR view.
    ''' </summary>
    Public Sub A15_More_AFR_Click(sender As Object, e As System.EventArgs)
        With FrmMain
            ' sender is untyped, so .name is resolved late at run time. A sender without a Name
            ' property would raise an error here rather than at compile time.
            Select Case sender.name
                Case ____A15DrawTypeDef.A15_More_AFR(0).Name : .menuShowAfrPoor.PerformClick()
                Case Else : .menuShowAFR.PerformClick()
            End Select
        End With
    End Sub
    Public Sub A15_Help_tsmi_Click(sender As Object, e As System.EventArgs)
        With FrmMain
            Select Case sender.name
                ' Help items map in order to login/exit, help file 2, help file 1 and About.
                Case ____A15DrawTypeDef.A15_Help_tsmi(0).Name : .mnuLoginExit.PerformClick()
                Case ____A15DrawTypeDef.A15_Help_tsmi(1).Name : .menuHelpFile2.PerformClick()
                Case ____A15DrawTypeDef.A15_Help_tsmi(2).Name : .menuHelpFile1.PerformClick()
                Case ____A15DrawTypeDef.A15_Help_tsmi(3).Name : .menuAbout.PerformClick()
            End Select
        End With
    End Sub
    Public Sub A15_More_Copy_Click(sender As Object, e As System.EventArgs)
        With FrmMain
            Select Case sender.name
                ' Item 4 is checked first and runs copy-to-all. Items 0 to 3 map to menuCopyTo1
                ' through menuCopyTo4.
                Case ____A15DrawTypeDef.A15_More_Copy(4).Name : .menuCopyToAll.PerformClick()
                Case ____A15DrawTypeDef.A15_More_Copy(0).Name : .menuCopyTo1.PerformClick()
                Case ____A15DrawTypeDef.A15_More_Copy(1).Name : .menuCopyTo2.PerformClick()
                Case ____A15DrawTypeDef.A15_More_Copy(2).Name : .menuCopyTo3.PerformClick()
                Case ____A15DrawTypeDef.A15_More_Copy(3).Name : .menuCopyTo4.PerformClick()
            End Select
        End With
    End Sub
    ''' <summary>
    ''' The index order differs from the FrmMain button suffixes: indexes 5 to 7 go to buttons
    ''' ending 7, 8 and 9, and index 8 goes to IdleLimit6. __A15Btn uses the same pairing in
    ''' reverse, so any change must be made in both places.
    ''' </summary>
    Public Sub A15_FunBtn_Click(sender As Object, e As System.EventArgs)
        With FrmMain
            Select Case sender.name
                Case ____A15DrawTypeDef.A15_FunBtn(0).Name : .tspBtnOilTime1.PerformClick()
                Case ____A15DrawTypeDef.A15_FunBtn(1).Name : .tspBtnOilAngle2.PerformClick()
                Case ____A15DrawTypeDef.A15_FunBtn(2).Name : .tspBtnIgnAngle3.PerformClick()
                Case ____A15DrawTypeDef.A15_FunBtn(3).Name : .tspBtnIgnTime4.PerformClick()
                Case ____A15DrawTypeDef.A15_FunBtn(4).Name : .tspBtnAFR5.PerformClick()
                Case ____A15DrawTypeDef.A15_FunBtn(5).Name : .tspBtnCompEctInj7.PerformClick()
                Case ____A15DrawTypeDef.A15_FunBtn(6).Name : .tspBtnCompEctIgn8.PerformClick()
                Case ____A15DrawTypeDef.A15_FunBtn(7).Name : .tspBtnCompMap9.PerformClick()
                Case ____A15DrawTypeDef.A15_FunBtn(8).Name : .tspBtnIdleLimit6.PerformClick()
                Case ____A15DrawTypeDef.A15_FunBtn(9).Name : .tspBtnOptionA.PerformClick()
                Case ____A15DrawTypeDef.A15_FunBtn(10).Name : .tspBtnParameterA.PerformClick()
                Case ____A15DrawTypeDef.A15_FunBtn(11).Name : .tspBtnInfoA.PerformClick()
            End Select
        End With
    End Sub
    Public Sub ____picCode_Click_A15(sender As Object, e As System.EventArgs)
        FrmMain.tspBtnCoad.PerformClick()
    End Sub
    ''' <summary>
    ''' Button 0 opens the More strip and button 10 opens the Help strip. Buttons 1 to 9 each
    ''' forward to one FrmMain toolbar button; button 8 runs the same reset as the More menu's
    ''' Restore Factory Data item.
    ''' </summary>
    Public Sub __Menu_Click_A15(sender As Object, e As System.EventArgs)
         With FrmMain
            Select Case sender.name
                Case ____A15DrawTypeDef.__picMenu_A15(0).Name
                    ' Setting Visible shows the strip first. The Top and Left assignments below
                    ' then move the already open window.
                    ____A15DrawTypeDef.A15_More_TALDAREN.Visible = True
                    ____A15DrawTypeDef.A15_More_TALDAREN.ShowCheckMargin = False
                    ____A15DrawTypeDef.A15_More_TALDAREN.ShowImageMargin = False
                    ____A15DrawTypeDef.A15_More_TALDAREN.ForeColor = Color.White
                    ' The strip is a window of its own, placed in screen coordinates 2 pixels below
                    ' menu button 0, so it opens under the button row.
                    ____A15DrawTypeDef.A15_More_TALDAREN.Top = ____A15DrawTypeDef.__picMenu_A15(0).PointToScreen(Point.Empty).Y + ____A15DrawTypeDef.__picMenu_A15(0).Height + 2
                    ____A15DrawTypeDef.A15_More_TALDAREN.Left = ____A15DrawTypeDef.__picMenu_A15(0).PointToScreen(Point.Empty).X
                    ____A15DrawTypeDef.A15_More_TALDAREN.BackColor = Color.FromArgb(35, 35, 35)
                    ' Fixed at 88 pixels, the same value the Help strip reaches as 4 rows of 22.
                    ____A15DrawTypeDef.A15_More_TALDAREN.Height = 88

                Case ____A15DrawTypeDef.__picMenu_A15(10).Name
                    ' FrmMain.menuHelp is clicked before the A15 Help strip is shown, so whatever
                    ' that item does happens first.
                    .menuHelp.PerformClick()
                    ____A15DrawTypeDef.A15_Help_TALDAREN.Visible = True
                    ____A15DrawTypeDef.A15_Help_TALDAREN.ShowCheckMargin = False
                    ____A15DrawTypeDef.A15_Help_TALDAREN.ShowImageMargin = False
                    ____A15DrawTypeDef.A15_Help_TALDAREN.ForeColor = Color.White
                    ' Unlike the More strip, this strip uses button 0's client Top rather than
                    ' PointToScreen, and adds the button height, the system caption height and 2.
                    ' For example, Top 10, height 30 and caption 23 give 65. Left is button 10's
                    ' client Left.
                    ____A15DrawTypeDef.A15_Help_TALDAREN.Top = ____A15DrawTypeDef.__picMenu_A15(0).Top + ____A15DrawTypeDef.__picMenu_A15(0).Height + SystemInformation.CaptionHeight + 2
                    ____A15DrawTypeDef.A15_Help_TALDAREN.Left = ____A15DrawTypeDef.__picMenu_A15(10).Left
                    ____A15DrawTypeDef.A15_Help_TALDAREN.BackColor = Color.FromArgb(35, 35, 35)
                    ____A15DrawTypeDef.A15_Help_TALDAREN.Height = 4 * 22

                ' Buttons 1 to 9 map to open, save, save as, read, send, read all, send all, reset
                ' and open/close port.
                Case ____A15DrawTypeDef.__picMenu_A15(1).Name : .tspBtnOpen.PerformClick()
                Case ____A15DrawTypeDef.__picMenu_A15(2).Name : .tspBtnSave.PerformClick()
                Case ____A15DrawTypeDef.__picMenu_A15(3).Name : .tspBtnSaveAS.PerformClick()
                Case ____A15DrawTypeDef.__picMenu_A15(4).Name : .tspBtnRead.PerformClick()
                Case ____A15DrawTypeDef.__picMenu_A15(5).Name : .tspBtnSend.PerformClick()
                Case ____A15DrawTypeDef.__picMenu_A15(6).Name : .tspBtnReadAll.PerformClick()
                Case ____A15DrawTypeDef.__picMenu_A15(7).Name : .tspBtnSendAll.PerformClick()
                Case ____A15DrawTypeDef.__picMenu_A15(8).Name : .tspBtnReset.PerformClick()
                Case ____A15DrawTypeDef.__picMenu_A15(9).Name : .tspBtnOpenClose.PerformClick()
            End Select
        End With
    End Sub
    ''' <summary>
    ''' Each number button passes its matching FrmMain label, TspNo1 to TspNo4, along with SwObjFun
    ''' to proToolBar.proToolStripPage.
    ''' </summary>
    Public Sub A15_Number_Click(sender As Object, e As System.EventArgs)
        With FrmMain
            Select Case sender.name
                Case ____A15DrawTypeDef.A15_Number(0).Name : proToolBar.proToolStripPage(SwObjFun, .TspNo1)
                Case ____A15DrawTypeDef.A15_Number(1).Name : proToolBar.proToolStripPage(SwObjFun, .TspNo2)
                Case ____A15DrawTypeDef.A15_Number(2).Name : proToolBar.proToolStripPage(SwObjFun, .TspNo3)
                Case ____A15DrawTypeDef.A15_Number(3).Name : proToolBar.proToolStripPage(SwObjFun, .TspNo4)
            End Select
        End With
    End Sub

    ''' <summary>
    ''' Lays out every A15 control in a fixed order: menu row, function row, the tspAddSub block,
    ''' download buttons, number row, squares, and finally dials. Several later steps read positions
    ''' set by earlier ones, so this order matters.
    ''' </summary>
    Public Sub __PlaceDraw_A15()
        ____A15DrawTypeDef.picTop = 50
        iLeft = 0
        ' Every menu button takes its height from this one image, not from its own image.
        iHeight = My.Resources.A15_Menu_More.Height
        ' Worked through: with iLeft at 0, button 0 lands at Left 10. With a scaled width of 40,
        ' iLeft becomes 50, button 1 lands at 60 and iLeft becomes 100. Button 10 is passed True
        ' and is right-aligned instead.
        __A15_PlaceMenuBtn(____A15DrawTypeDef.__picMenu_A15(0), My.Resources.A15_Menu_More, False)
        __A15_PlaceMenuBtn(____A15DrawTypeDef.__picMenu_A15(1), My.Resources.A15_Menu_Open, False)
        __A15_PlaceMenuBtn(____A15DrawTypeDef.__picMenu_A15(2), My.Resources.A15_Menu_Save, False)
        __A15_PlaceMenuBtn(____A15DrawTypeDef.__picMenu_A15(3), My.Resources.A15_Menu_SaveAs, False)
        __A15_PlaceMenuBtn(____A15DrawTypeDef.__picMenu_A15(4), My.Resources.A15_Menu_Downdoad, False)
        __A15_PlaceMenuBtn(____A15DrawTypeDef.__picMenu_A15(5), My.Resources.A15_Menu_Upload, False)
        __A15_PlaceMenuBtn(____A15DrawTypeDef.__picMenu_A15(6), My.Resources.A15_Menu_DownLoadAll, False)
        __A15_PlaceMenuBtn(____A15DrawTypeDef.__picMenu_A15(7), My.Resources.A15_Menu_UploadAll, False)
        __A15_PlaceMenuBtn(____A15DrawTypeDef.__picMenu_A15(8), My.Resources.A15_Menu_Reset, False)
        __A15_PlaceMenuBtn(____A15DrawTypeDef.__picMenu_A15(9), My.Resources.A15_Menu_COM_OFF, False)
        __A15_PlaceMenuBtn(____A15DrawTypeDef.__picMenu_A15(10), My.Resources.A15_Menu_Help, True)

        iLeft = 0
        ' iHeight still holds the menu image height here. This line and the later reset only feed
        ' iTop.
        iTop = iHeight + 20
        ' The twelve function buttons form one row bottom-aligned to JPG_HEIGHT. The third
        ' argument is the slot index that sets each button's Left.
        __A15_PlaceFunBtn(____A15DrawTypeDef.A15_FunBtn(0), My.Resources.A15_Fun_InjVE, 0)
        __A15_PlaceFunBtn(____A15DrawTypeDef.A15_FunBtn(1), My.Resources.A15_Fun_InjAngle, 1)
        __A15_PlaceFunBtn(____A15DrawTypeDef.A15_FunBtn(2), My.Resources.A15_Fun_IgnAngle, 2)
        __A15_PlaceFunBtn(____A15DrawTypeDef.A15_FunBtn(3), My.Resources.A15_Fun_IgnTime, 3)
        __A15_PlaceFunBtn(____A15DrawTypeDef.A15_FunBtn(4), My.Resources.A15_Fun_AFR, 4)
        __A15_PlaceFunBtn(____A15DrawTypeDef.A15_FunBtn(5), My.Resources.A15_Fun_EctInj, 5)
        __A15_PlaceFunBtn(____A15DrawTypeDef.A15_FunBtn(6), My.Resources.A15_Fun_EctIgn, 6)
        __A15_PlaceFunBtn(____A15DrawTypeDef.A15_FunBtn(7), My.Resources.A15_Fun_Map, 7)
        __A15_PlaceFunBtn(____A15DrawTypeDef.A15_FunBtn(8), My.Resources.A15_Fun_Idle, 8)
        __A15_PlaceFunBtn(____A15DrawTypeDef.A15_FunBtn(9), My.Resources.A15_Fun_Option, 9)
        __A15_PlaceFunBtn(____A15DrawTypeDef.A15_FunBtn(10), My.Resources.A15_Fun_Parameter, 10)
        __A15_PlaceFunBtn(____A15DrawTypeDef.A15_FunBtn(11), My.Resources.A15_Fun_Info, 11)

        ' This call must stay before the dials are placed, because __ResetCircleBackA15 reads
        ' FrmMain.tspAddSub.Top and Height to centre them.
        ____A15_Place.__A15_tspAddSub_AFR_Place()

        ' The same slot geometry as the function row, but inside TspDownJpg at Top 0.
        __A15_PlaceDownBtn(TypeDef_ControlsName.TspBtnDownJpg(0), My.Resources.A15_EctMotor, 0)
        __A15_PlaceDownBtn(TypeDef_ControlsName.TspBtnDownJpg(1), My.Resources.A15_StrtAdd, 1)
        __A15_PlaceDownBtn(TypeDef_ControlsName.TspBtnDownJpg(2), My.Resources.A15_IatInj, 2)
        __A15_PlaceDownBtn(TypeDef_ControlsName.TspBtnDownJpg(3), My.Resources.A15_MapMotor, 3)
        __A15_PlaceDownBtn(TypeDef_ControlsName.TspBtnDownJpg(4), My.Resources.A15_ExAdj, 4)
        __A15_PlaceDownBtn(TypeDef_ControlsName.TspBtnDownJpg(5), My.Resources.A15_txtTps, 5)
        __A15_PlaceDownBtn(TypeDef_ControlsName.TspBtnDownJpg(6), My.Resources.A15_txtRpm, 6)
        __A15_PlaceDownBtn(TypeDef_ControlsName.TspBtnDownJpg(7), My.Resources.A15_txtCharge, 7)

        iLeft = 0
        iTop = iHeight + 20
        ' The multipliers run from 4 down to 1, so A15_Number(0) sits farthest left. With myWidth
        ' 800 and a scaled width of 30, Number(0) gets Left 800 - 120 - 10 = 670 and Number(3)
        ' gets 760.
        __A15_PlaceNumber(____A15DrawTypeDef.A15_Number(0), My.Resources.A15_Number_1, 4)
        __A15_PlaceNumber(____A15DrawTypeDef.A15_Number(1), My.Resources.A15_Number_2, 3)
        __A15_PlaceNumber(____A15DrawTypeDef.A15_Number(2), My.Resources.A15_Number_3, 2)
        __A15_PlaceNumber(____A15DrawTypeDef.A15_Number(3), My.Resources.A15_Number_4, 1)

        ' These must come after the number buttons, because __A15_PlaceSquareBack stacks the squares upward
        ' from A15_Number(0).Top.
        __A15_PlaceSquareBack(____A15DrawTypeDef.A15_SquareBack(0), My.Resources.A15_TspBack_ECT, 0)
        __A15_PlaceSquareBack(____A15DrawTypeDef.A15_SquareBack(1), My.Resources.A15_TspBack_INJ, 1)
        __A15_PlaceSquareBack(____A15DrawTypeDef.A15_SquareBack(2), My.Resources.A15_TspBack_BT, 2)

        ' All three squares take their size from SquareBack(0), even though each one is parented
        ' to its own back box.
        __A15_PlaceSquare(____A15DrawTypeDef.A15_Square(0), ____A15DrawTypeDef.A15_SquareBack(0), My.Resources.A15_Tsp_ECT)
        __A15_PlaceSquare(____A15DrawTypeDef.A15_Square(1), ____A15DrawTypeDef.A15_SquareBack(0), My.Resources.A15_Tsp_INJ)
        __A15_PlaceSquare(____A15DrawTypeDef.A15_Square(2), ____A15DrawTypeDef.A15_SquareBack(0), My.Resources.A15_Tsp_BT)


        iLeft = 0
        ' VB's / yields a Double, and assigning it to an Integer rounds half to even. An iHeight
        ' of 45 gives 22.5 + 20 = 42.5, which is stored as 42.
        iTop = iHeight / 2 + 20
        iHeight = iHeight + 10 + My.Resources.A15_Tsp_RPM.Height

        ' Every dial uses the RPM image's width as both width and height, so all six are equal
        ' squares. This must be set before __ResetCircleBackA15 reads it.
        ____A15DrawTypeDef.CircleLength = My.Resources.A15_Tsp_RPM.Width / iiBei
        __ResetCircleBackA15(____A15DrawTypeDef.A15_CircleBack(0), My.Resources.A15_Tsp_RPM, 0)
        __ResetCircleBackA15(____A15DrawTypeDef.A15_CircleBack(1), My.Resources.A15_Tsp_TPS, 1)
        __ResetCircleBackA15(____A15DrawTypeDef.A15_CircleBack(2), My.Resources.A15_Tsp_AFR, 2)
        __ResetCircleBackA15(____A15DrawTypeDef.A15_CircleBack(3), My.Resources.A15_Tsp_IAT, 3)
        __ResetCircleBackA15(____A15DrawTypeDef.A15_CircleBack(4), My.Resources.A15_Tsp_MAP, 4)
        __ResetCircleBackA15(____A15DrawTypeDef.A15_CircleBack(5), My.Resources.A15_Tsp_IGN, 5)

        ' Each dial's painted child is sized to cover its back box exactly.
        For I = 0 To 5
            __A15_PlaceCircle(____A15DrawTypeDef.A15_Circle(I), ____A15DrawTypeDef.A15_CircleBack(I))
        Next

        ' Hides the older circle and square backgrounds and the FrmMain function and number tool
        ' strips, so that only the A15 image controls show.
        ____DrawTypeDef.picBackCircle.Visible = False
        ____DrawTypeDef.picAllBackSquare.Visible = False

        FrmMain.tspFunction.Visible = False
        FrmMain.tspNumber.Visible = False

    End Sub
    ''' <summary>
    ''' Width is the image width divided by iiBei, and height is the shared iHeight divided by
    ''' iiBei, both rounded to Integer. Top is fixed at 10.
    ''' </summary>
    Public Sub __A15_PlaceMenuBtn(ByVal iPic As PictureBox, ByVal img As Image, ByVal iLast As Boolean)
        With iPic
            .Top = 10
            .Width = img.Width / iiBei
            ' A last button is pinned 10 pixels from the right edge (myWidth). iLeft is still
            ' advanced after it, but the caller resets iLeft before the next row.
            If iLast = True Then .Left = myWidth - .Width - 10 Else .Left = iLeft + 10
            iLeft = iLeft + .Width + 10
            .Height = iHeight / iiBei
            .BackColor = Color.Transparent
            .BackgroundImage = img
            .BackgroundImageLayout = ImageLayout.Zoom
        End With

    End Sub
    ''' <summary>
    ''' Makes the dial a square of side CircleLength and places it horizontally by slot number.
    ''' Vertically it is offset by half the space left between menu button 0 and tspAddSub after
    ''' subtracting tspAddSub's height and the dial's own height.
    ''' </summary>
    Public Sub __ResetCircleBackA15(iPic As PictureBox, ByVal img As Image, ByVal iNumber As Integer)
        With iPic
            .Width = ____A15DrawTypeDef.CircleLength
            .Height = ____A15DrawTypeDef.CircleLength
            ' Example: tspAddSub.Top 400, menu Top 10, tspAddSub.Height 30 and a dial 120 high
            ' give (400 - 10 - 30 - 120) / 2 = 120. The dial's Top is then 10 plus the function
            ' button height plus 120.
            Dim _iHeight As Double = (FrmMain.tspAddSub.Top - ____A15DrawTypeDef.__picMenu_A15(0).Top - FrmMain.tspAddSub.Height - .Height) / 2
            .Top = ____A15DrawTypeDef.__picMenu_A15(0).Top + ____A15DrawTypeDef.A15_FunBtn(0).Height + _iHeight
            ' Dials step by their width plus 10. With a width of 120, dial 2 lands at 2 * 130 + 10
            ' = 270.
            .Left = iNumber * (.Width + 10) + 10

            .BackColor = Color.Transparent
            .BackgroundImage = img
            .BackgroundImageLayout = ImageLayout.Zoom
            .SizeMode = PictureBoxSizeMode.CenterImage
        End With
    End Sub
    ''' <summary>
    ''' Places the child at 0,0 inside its back box, at the same size. The drawing itself comes from
    ''' the Paint handler wired in __A15Add.
    ''' </summary>
    Public Sub __A15_PlaceCircle(iPic As PictureBox, ByVal iPicBack As PictureBox)
        Dim iColor As Object
        With iPic
            .Top = 0
            .Left = 0
            .Width = iPicBack.Width
            .Height = iPicBack.Height
            .BackgroundImageLayout = ImageLayout.Zoom
            .BackColor = iColor
        End With
    End Sub
    ''' <summary>
    ''' Size comes from A15_Fun_Bak, not from the icon, so every function button is the same size.
    ''' Example: with a 120x60 backing image and iiBei 2, i1 is 60 and i2 is 30, so button 3 gets
    ''' Left 10 + 180 = 190, Top JPG_HEIGHT - 30 and Height 29.
    ''' </summary>
    Public Sub __A15_PlaceFunBtn(iPic As PictureBox, ByVal img As Image, ByVal iNumber As Integer)
        With iPic
            Dim i1 As Integer = My.Resources.A15_Fun_Bak.Width / iiBei
            Dim i2 As Integer = My.Resources.A15_Fun_Bak.Height / iiBei

            ' Buttons touch edge to edge, because the step between them is exactly one button
            ' width.
            .Left = 10 + iNumber * (i1 + 0)
            .Top = JPG_HEIGHT - i2

            .Width = i1
            .Height = i2 - 1
            ' The icon is drawn as Image over the BackgroundImage, which __A15FunBtnBack swaps between
            ' A15_Fun_Bak and A15_Fun_BakSW.
            .Image = New Bitmap(img, img.Width / iiBei, img.Height / iiBei)
            .BackgroundImageLayout = ImageLayout.Zoom
            .SizeMode = PictureBoxSizeMode.CenterImage
            Using g As Graphics = iPic.CreateGraphics
                g.SmoothingMode = SmoothingMode.AntiAlias
            End Using
        End With
    End Sub
    ''' <summary>
    ''' The same sizing and slot spacing as __A15_PlaceFunBtn, but pinned to Top 0 of its parent
    ''' strip. Its background image is also swapped by __A15FunBtnBack through __A15Btn.
    ''' </summary>
    Public Sub __A15_PlaceDownBtn(iPic As PictureBox, ByVal img As Image, ByVal iNumber As Integer)

        With iPic
            Dim i1 As Integer = My.Resources.A15_Fun_Bak.Width / iiBei
            Dim i2 As Integer = My.Resources.A15_Fun_Bak.Height / iiBei

            .Left = 10 + iNumber * (i1 + 0)
            .Top = 0
            .Width = i1
            .Height = i2 - 1
            .Image = New Bitmap(img, img.Width / iiBei, img.Height / iiBei)
            .BackgroundImageLayout = ImageLayout.Zoom
            .SizeMode = PictureBoxSizeMode.CenterImage
            Using g As Graphics = iPic.CreateGraphics
                g.SmoothingMode = SmoothingMode.AntiAlias
            End Using
        End With
    End Sub
    ''' <summary>
    ''' Stacks the square back boxes upward from the number row, right-aligned. iNumber is flipped
    ''' to 3 - iNumber, so index 0 sits highest. With a scaled height of 40, index 0 sits 150 pixels
    ''' above Number(0).Top and index 2 sits 50 above.
    ''' </summary>
    Public Sub __A15_PlaceSquareBack(ByVal iPic As PictureBox, ByVal img As Image, ByVal iNumber As Integer)
        Dim i2 As Image = My.Resources.A15_Fun_Bak
        With iPic
            iNumber = (3 - iNumber)
            Dim iWidth As Integer = img.Width / iiBei
            Dim iHeight As Integer = img.Height / iiBei

            .Width = iWidth
            .Height = iHeight
            .Top = ____A15DrawTypeDef.A15_Number(0).Top - iNumber * (iHeight + 10)
            .Left = myWidth - iWidth - 10
            .BackColor = Color.Transparent
            .BackgroundImage = New Bitmap(img, img.Width / iiBei, img.Height / iiBei)
        End With
    End Sub
    ''' <summary>
    ''' Makes the child fill its parent box, with the image stretched to exactly the parent's width
    ''' and height. Any difference in aspect ratio is therefore distorted, not letterboxed.
    ''' </summary>
    Public Sub __A15_PlaceSquare(ByVal iPic As PictureBox, ByVal iPic2 As PictureBox, ByVal img As Image)
        With iPic
            .Visible = True
            .Width = iPic2.Width
            .Height = iPic2.Height
            .Top = 0
            .Left = 0
            .BackColor = Color.Transparent
            .Image = New Bitmap(img, iPic2.Width, iPic2.Height)
        End With
    End Sub
    ''' <summary>
    ''' Size comes from A15_Number_Bak, so all four number buttons match and sit on the bottom edge
    ''' at JPG_HEIGHT. iNumer counts slots leftward from the right margin.
    ''' </summary>
    Public Sub __A15_PlaceNumber(iPic As PictureBox, img As Image, ByVal iNumer As Integer)
        With iPic
            Dim i As Image = My.Resources.A15_Number_Bak
            Dim iWidth As Integer = i.Width / iiBei
            Dim iHeight As Integer = i.Height / iiBei

            .Top = JPG_HEIGHT - iHeight
            .Left = myWidth - iWidth * iNumer - 10
            .Width = iWidth
            .Height = iHeight
            .BackColor = Color.Transparent
            .Image = New Bitmap(img, img.Width / iiBei, img.Height / iiBei)
            .BackgroundImageLayout = ImageLayout.Zoom
            .SizeMode = PictureBoxSizeMode.CenterImage
        End With

    End Sub
    ''' <summary>
    ''' A button shows the highlighted backing image only when its label's ForeColor equals
    ''' TypeDef_Color.FontColorSelect. Color equality also compares how the colour was created, such
    ''' as by name or from ARGB, so the label must be coloured with that same value for the match to
    ''' hold.
    ''' </summary>
    Public Sub __A15FunBtnBack(Obj As PictureBox, Obj2 As ToolStripLabel)

        If Obj2.ForeColor = TypeDef_Color.FontColorSelect Then
            Obj.BackgroundImage = My.Resources.A15_Fun_BakSW
        Else
            Obj.BackgroundImage = My.Resources.A15_Fun_Bak
        End If


    End Sub
    ''' <summary>
    ''' Both Select blocks always run. The first matches the function tool-strip labels, the second
    ''' the TspBtnDown labels. A label whose name matched in both would update two image buttons.
    ''' </summary>
    Public Sub __A15Btn(Obj As ToolStripLabel)
        With FrmMain
            Select Case Obj.Name
                Case .tspBtnOilTime1.Name : __A15FunBtnBack(____A15DrawTypeDef.A15_FunBtn(0), Obj)
                Case .tspBtnOilAngle2.Name : __A15FunBtnBack(____A15DrawTypeDef.A15_FunBtn(1), Obj)
                Case .tspBtnIgnAngle3.Name : __A15FunBtnBack(____A15DrawTypeDef.A15_FunBtn(2), Obj)
                Case .tspBtnIgnTime4.Name : __A15FunBtnBack(____A15DrawTypeDef.A15_FunBtn(3), Obj)
                Case .tspBtnAFR5.Name : __A15FunBtnBack(____A15DrawTypeDef.A15_FunBtn(4), Obj)
                Case .tspBtnCompEctInj7.Name : __A15FunBtnBack(____A15DrawTypeDef.A15_FunBtn(5), Obj)
                Case .tspBtnCompEctIgn8.Name : __A15FunBtnBack(____A15DrawTypeDef.A15_FunBtn(6), Obj)
                Case .tspBtnCompMap9.Name : __A15FunBtnBack(____A15DrawTypeDef.A15_FunBtn(7), Obj)
                Case .tspBtnIdleLimit6.Name : __A15FunBtnBack(____A15DrawTypeDef.A15_FunBtn(8), Obj)
                Case .tspBtnOptionA.Name : __A15FunBtnBack(____A15DrawTypeDef.A15_FunBtn(9), Obj)
                Case .tspBtnParameterA.Name : __A15FunBtnBack(____A15DrawTypeDef.A15_FunBtn(10), Obj)
                Case .tspBtnInfoA.Name : __A15FunBtnBack(____A15DrawTypeDef.A15_FunBtn(11), Obj)
            End Select

            Select Case Obj.Name
                Case TypeDef_ControlsName.TspBtnDown(0).Name : __A15FunBtnBack(TypeDef_ControlsName.TspBtnDownJpg(0), Obj)
                Case TypeDef_ControlsName.TspBtnDown(1).Name : __A15FunBtnBack(TypeDef_ControlsName.TspBtnDownJpg(1), Obj)
                Case TypeDef_ControlsName.TspBtnDown(2).Name : __A15FunBtnBack(TypeDef_ControlsName.TspBtnDownJpg(2), Obj)
                Case TypeDef_ControlsName.TspBtnDown(3).Name : __A15FunBtnBack(TypeDef_ControlsName.TspBtnDownJpg(3), Obj)
                Case TypeDef_ControlsName.TspBtnDown(4).Name : __A15FunBtnBack(TypeDef_ControlsName.TspBtnDownJpg(4), Obj)
                Case TypeDef_ControlsName.TspBtnDown(5).Name : __A15FunBtnBack(TypeDef_ControlsName.TspBtnDownJpg(5), Obj)
                Case TypeDef_ControlsName.TspBtnDown(6).Name : __A15FunBtnBack(TypeDef_ControlsName.TspBtnDownJpg(6), Obj)
                Case TypeDef_ControlsName.TspBtnDown(7).Name : __A15FunBtnBack(TypeDef_ControlsName.TspBtnDownJpg(7), Obj)
            End Select
        End With
    End Sub
    ''' <summary>
    ''' Obj is untyped. It must be a ToolStripLabel, or the call to __A15NumberBack fails at run
    ''' time.
    ''' </summary>
    Public Sub __A15_ShowNumber(Obj)
        ' Maps TspNo1 through TspNo4 onto A15_Number(0) through A15_Number(3). A label matching
        ' none of them leaves every number button unchanged.
        With FrmMain
            Select Case Obj.Name
                Case .TspNo1.Name : __A15NumberBack(____A15DrawTypeDef.A15_Number(0), Obj)
                Case .TspNo2.Name : __A15NumberBack(____A15DrawTypeDef.A15_Number(1), Obj)
                Case .TspNo3.Name : __A15NumberBack(____A15DrawTypeDef.A15_Number(2), Obj)
                Case .TspNo4.Name : __A15NumberBack(____A15DrawTypeDef.A15_Number(3), Obj)

            End Select
        End With
    End Sub
    ''' <summary>
    ''' Works like __A15FunBtnBack, but uses the number-button backing images.
    ''' </summary>
    Public Sub __A15NumberBack(Obj As PictureBox, Obj2 As ToolStripLabel)
        If Obj2.ForeColor = TypeDef_Color.FontColorSelect Then

            Obj.BackgroundImage = My.Resources.A15_Number_BakSW
        Else
            Obj.BackgroundImage = My.Resources.A15_Number_Bak
        End If
    End Sub
End Module
