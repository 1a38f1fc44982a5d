' Creates controls at run time and attaches them to the main form. proAddControls is the entry
' point: it calls the drawing helpers, builds the info group's rows of label, text box and check
' box, and calls __AddToolStrip, so both tool strips exist once it returns. Each tool strip is a
' flow-layout strip of clickable labels whose names and captions come from enum values, so the
' enums decide what each strip shows. A15 builds differ in the password check box colour and in
' how many download items are visible.
Partial Module ____AddControls
    Public Sub proAddControls()
        AddMenuInjTime()

        ____DrawAddControl.__PicAdd()
        ____DrawAddControl.__Add_AutoShift()
        ____DrawAddControl.__Add_FourConfig()
        ____DrawAddControl.__Add_Spare()
        __AddToolStrip()
        ____A15_DrawAddControl.__A15_Add_lbl()

        With FrmMain
            ' The arrays are filled from index 1 to N_INFO_LABEL, so index 0 is left unset.
            For i As Integer = 1 To N_INFO_LABEL
                InfoLbl(i) = New Label
                .GrpInfo.Controls.Add(InfoLbl(i))
                InfoTxt(i) = New TextBox
                .GrpInfo.Controls.Add(InfoTxt(i))
                InfoChk(i) = New CheckBox
                .GrpInfo.Controls.Add(InfoChk(i))
                InfoChk(i).AutoSize = True
                InfoLbl(i).AutoSize = True
            Next

            InfoNeedPassword = New CheckBox()
            .GrpInfo.Controls.Add(InfoNeedPassword)
            InfoNeedPassword.Enabled = True
            InfoNeedPassword.AutoSize = True
            InfoNeedPassword.BackColor = Color.Transparent
            If __IsA15() = True Then
                InfoNeedPassword.ForeColor = Color.White
            Else
                InfoNeedPassword.ForeColor = Color.Black
            End If
        End With
    End Sub

    Public Sub __AddToolStrip()
        Chk103K = New CheckBox
        FrmMain.Controls.Add(Chk103K)
        Chk103K.Visible = False
        Chk103K.Text = "STM8S103"

        TspVoltage = New ToolStrip
        FrmMain.Controls.Add(TspVoltage)
        TspVoltage.Visible = True
        TspVoltage.Name = "TspVoltage"

        With TspVoltage ''Stm8s103
            .Dock = DockStyle.None
            .LayoutStyle = ToolStripLayoutStyle.Flow
            .BackColor = Color.Transparent
        End With

        For i As Integer = 0 To 5
            iTspbtn(i) = New ToolStripLabel
            TspVoltage.Items.Add(iTspbtn(i))
            ' Enum.Parse receives i as a numeric string and returns the enum value with that
            ' number. ToString then gives the member name, or the number itself if no member has
            ' that value. Captions show underscores as spaces.
            iTspbtn(i).Name = [Enum].Parse(GetType(vTsp), i).ToString()
            iTspbtn(i).Text = [Enum].Parse(GetType(vTsp), i).ToString().Replace("_", " ")

            iTspbtn(i).DisplayStyle = ToolStripItemDisplayStyle.ImageAndText
            iTspbtn(i).Font = FontMain
            AddHandler iTspbtn(i).Click, AddressOf iTspbtn_Click
        Next

        TspDown = New ToolStrip
        FrmMain.Controls.Add(TspDown)
        TspDown.Visible = True
        TspDown.Name = "TspDown"

        With TspDown ''Stm8s003
            .Dock = DockStyle.None
            .LayoutStyle = ToolStripLayoutStyle.Flow
            .BackColor = Color.Transparent
        End With

        For i As Integer = 0 To 7
            TspBtnDown(i) = New ToolStripLabel
            TspDown.Items.Add(TspBtnDown(i))
            TspBtnDown(i).Name = [Enum].Parse(GetType(Enum_ToolDown_A15), i).ToString()
            TspBtnDown(i).Text = [Enum].Parse(GetType(Enum_ToolDown_A15), i).ToString().Replace("_", " ")
            TspBtnDown(i).DisplayStyle = ToolStripItemDisplayStyle.ImageAndText
            TspBtnDown(i).Font = FontMain
            ' Items 0 to 4 are always shown; items 5 to 7 are shown only on A15.
            If __IsA15() = True Or i <= 4 Then  'STM8S003
                TspBtnDown(i).Visible = True
            Else
                TspBtnDown(i).Visible = False
            End If
            AddHandler TspBtnDown(i).Click, AddressOf iTspDownbtn_Click
        Next
    End Sub

    Public Sub __iAddToolStrip(Obj As ToolStripMenuItem, ObjUp As ToolStripMenuItem, s As String)
        With FrmMain
            ' The item becomes a child of ObjUp, with s as both its name and its caption, and
            ' every such item shares the proImport_Click handler.
            ObjUp.DropDownItems.Add(Obj) : Obj.Name = s : Obj.Text = s
            AddHandler Obj.Click, AddressOf proImport_Click
        End With
    End Sub

    Public Function GrpNewModeName(Obj As GroupBox, s As String) As Integer
        ' Sets the group box caption to s.
        Obj.Text = s
    End Function

End Module
