Imports Microsoft.VisualBasic.CompilerServices

''' <summary>
''' Holds control references shared across the sheets; each stays Nothing until a form assigns it.
''' </summary>
Module TypeDef_ControlsName
    '控件 定義 目的是可以帶入各 Sheet

    Public Chk103K As CheckBox
    ''' <summary>
    ''' Array sizes are upper bounds, so iTspbtn has 7 slots (0 to 6), and TspBtnDown and
    ''' TspBtnDownJpg have 9 slots (0 to 8).
    ''' </summary>
    Public iTspbtn(6) As ToolStripLabel
    Public TspBtnDown(8) As ToolStripLabel

    Public TspVoltage As ToolStrip
    Public TspDown As ToolStrip

    Public TspDownJpg As PictureBox
    Public TspBtnDownJpg(8) As PictureBox

End Module

Module ____ControlsEvent

    '加入所有 DataGridView 控件的事件處理的程式碼
    Public Sub __AddDgvEvent()

        ' Only grids placed directly on FrmMain, or directly inside one of its group boxes, are
        ' wired here. A grid inside a panel, a tab page or a nested group box is not reached.
        For Each Ctrl In FrmMain.Controls
            If TypeOf Ctrl Is DataGridView Then
                __AddControlsCom(CType(Ctrl, DataGridView))
            ElseIf TypeOf Ctrl Is GroupBox Then
                For Each G In Ctrl.Controls
                    If TypeOf G Is DataGridView Then
                        __AddControlsCom(CType(G, DataGridView))
                    End If
                Next
            End If
        Next

    End Sub

    '加入所有 DataGridView 控件的事件處理的程式碼
    Public Sub __AddControlsCom(iDgv As DataGridView)

        ' AddHandler does not check for an existing subscription, so wiring the same grid twice
        ' makes each handler run twice per event. Call this once per grid, as __AddDgvEvent does
        ' for FrmMain and the AFR forms do in their Load.
        AddHandler iDgv.KeyDown, AddressOf iDgv_KeyDown
        AddHandler iDgv.MouseMove, AddressOf iDgv_MouseMove
        AddHandler iDgv.ColumnHeaderMouseClick, AddressOf iDgv_ColumnHeaderMouseClick
        AddHandler iDgv.MouseDown, AddressOf iDgv_MouseDown
        AddHandler iDgv.MouseClick, AddressOf iDgv_MouseClick

    End Sub

    '加入所有 DataGridView 控件的事件處理的程式碼
    Public Sub iDgv_KeyDown(sender As Object, e As KeyEventArgs)
        Color_Module.proKeyIn(CType(sender, DataGridView), e)
    End Sub
    '加入所有 DataGridView 控件的事件處理的程式碼
    Public Sub iDgv_MouseMove(sender As Object, e As MouseEventArgs)
        DgvKeyMouse.proDgvMove(CType(sender, DataGridView), e)
    End Sub
    Public Sub iDgv_ColumnHeaderMouseClick(sender As DataGridView, e As DataGridViewCellMouseEventArgs)
        DgvKeyMouse.proColumnHeaderMouseClick(sender, e)
    End Sub
    ''' <summary>
    ''' The EventArgs parameter accepts MouseDown's MouseEventArgs through VB's relaxed delegate
    ''' conversion, so the mouse position is not passed on.
    ''' </summary>
    Public Sub iDgv_MouseDown(sender As Object, e As EventArgs)
        DgvKeyMouse.proDgvMouseDown(CType(sender, DataGridView))
    End Sub
    Public Sub iDgv_MouseClick(sender As Object, e As MouseEventArgs)
        DgvKeyMouse.proDgvMouseClick(CType(sender, DataGridView), e)
    End Sub


    ''' <summary>
    ''' Bit positions in the one-byte auto-shift value: SHIFT_INJ is bit 0, SHIFT_IGN bit 1 and
    ''' LIMIT_IGN bit 2, with the spares at bits 3 to 6. No case below sets or clears bit 7, so it
    ''' passes through unchanged.
    ''' </summary>
    Enum EnumFourBit
        SHIFT_INJ = 0
        SHIFT_IGN = 1
        LIMIT_IGN = 2
        BIT_1SPARE
        BIT_2SPARE
        BIT_3SPARE
        BIT_4SPARE
    End Enum
    '12CK 03CK 04CK 15CK 16CK 19CK 21CK 22CK 23CK  ㄧ般 CheckBox 的事件程式，所有 -Sheet 一般同名程式
    Public Sub __AutoShift_Chk_Click(sender As Object, e As EventArgs)
        __AutoShift_Chk_Change(sender)
    End Sub
    ''' <summary>
    ''' Read-modify-write of the byte in column 1, row 0 of the sender's Dgv_AutoShift grid. Only
    ''' the bit that belongs to the sender changes, and the others are kept.
    ''' </summary>
    Public Sub __AutoShift_Chk_Change(Obj As Object)
        Dim iBit As Byte = 0
        Dim iStr As String = Obj.Name
        Dim iSheet As String = UartDatRx.ObjName(Obj)

        ' Mid from the last position returns the name's final character, so a control named ...2
        ' edits Dgv_AutoShift(2). The index is that single character.
        Dim iIndex As String = Mid(Obj.Name, Obj.Name.Length)
        ' CByte throws when the cell holds DBNull or text that is not a number, and overflows
        ' above 255, so the cell must already hold a value from 0 to 255.
        iBit = CByte(Dgv_AutoShift(iIndex)(1, 0).Value)


        Select Case UartDatRx.ObjName(Obj)
            Case UartDatRx.ObjName(AutoShift_ChkInj(1))
                If Obj.Checked = True Then iBit = iBit Or (2 ^ EnumFourBit.SHIFT_INJ) Else iBit = iBit And (255 Xor (2 ^ EnumFourBit.SHIFT_INJ))

            Case UartDatRx.ObjName(AutoShift_ChkIgn(1))
                ' 2 ^ n yields a Double, which is converted back to Byte on assignment. Example:
                ' with iBit 5 (bits 0 and 2), checking gives 5 Or 2 = 7; unchecking from 7 gives 7
                ' And (255 Xor 2) = 7 And 253 = 5.
                If Obj.Checked = True Then iBit = iBit Or (2 ^ EnumFourBit.SHIFT_IGN) Else iBit = iBit And (255 Xor (2 ^ EnumFourBit.SHIFT_IGN))

            Case UartDatRx.ObjName(rdoLimitInj(1))
                ' The limit pair ignores Checked. An event from rdoLimitInj stores bit 2 as 0 and
                ' one from rdoLimitIgn stores it as 1, so the bit follows whichever radio raised
                ' the event.
                iBit = iBit And (255 Xor (2 ^ EnumFourBit.LIMIT_IGN)) '下面要用OR運算所以這裡設定成0

            Case UartDatRx.ObjName(rdoLimitIgn(2))
                iBit = iBit Or (2 ^ EnumFourBit.LIMIT_IGN)

            Case UartDatRx.ObjName(chk_1Spare(1))
                If Obj.Checked = True Then iBit = iBit Or (2 ^ EnumFourBit.BIT_1SPARE) Else iBit = iBit And (255 Xor (2 ^ EnumFourBit.BIT_1SPARE))

            Case UartDatRx.ObjName(chk_2Spare(1))
                If Obj.Checked = True Then iBit = iBit Or (2 ^ EnumFourBit.BIT_2SPARE) Else iBit = iBit And (255 Xor (2 ^ EnumFourBit.BIT_2SPARE))

            Case UartDatRx.ObjName(chk_3Spare(1))
                If Obj.Checked = True Then iBit = iBit Or (2 ^ EnumFourBit.BIT_3SPARE) Else iBit = iBit And (255 Xor (2 ^ EnumFourBit.BIT_3SPARE))

            Case UartDatRx.ObjName(chk_4Spare(1))
                If Obj.Checked = True Then iBit = iBit Or (2 ^ EnumFourBit.BIT_4SPARE) Else iBit = iBit And (255 Xor (2 ^ EnumFourBit.BIT_4SPARE))
        End Select
        '將資料重新儲存到 
        Dgv_AutoShift(iIndex)(1, 0).Value = iBit
    End Sub

    '這個子程式的目是把要存入的位元資料寫到表單。以後顯示才會正常
    Public Sub __AutoShift_DatToChk(Obj As DataGridView, Dat As Integer)
        ' Works the other way from __AutoShift_Chk_Change. The grid name's last character picks
        ' the set of controls, and each control is set from the bit of Dat at its EnumFourBit
        ' position, as tested by UartDatRx.Gb.
        Dim iIndex As String = Mid(Obj.Name, Obj.Name.Length)

        If UartDatRx.Gb(Dat, CInt(EnumFourBit.SHIFT_INJ)) Then AutoShift_ChkInj(iIndex).Checked = True Else AutoShift_ChkInj(iIndex).Checked = False
        If UartDatRx.Gb(Dat, CInt(EnumFourBit.SHIFT_IGN)) Then AutoShift_ChkIgn(iIndex).Checked = True Else AutoShift_ChkIgn(iIndex).Checked = False

        ' Exactly one of the two limit radios ends up checked, matching the single bit that
        ' __AutoShift_Chk_Change writes for the pair.
        If UartDatRx.Gb(Dat, CInt(EnumFourBit.LIMIT_IGN)) Then
            rdoLimitIgn(iIndex).Checked = True
            rdoLimitInj(iIndex).Checked = False
        Else
            rdoLimitIgn(iIndex).Checked = False
            rdoLimitInj(iIndex).Checked = True
        End If

        If UartDatRx.Gb(Dat, CInt(EnumFourBit.BIT_1SPARE)) Then chk_1Spare(iIndex).Checked = True Else chk_1Spare(iIndex).Checked = False
        If UartDatRx.Gb(Dat, CInt(EnumFourBit.BIT_2SPARE)) Then chk_2Spare(iIndex).Checked = True Else chk_2Spare(iIndex).Checked = False
        If UartDatRx.Gb(Dat, CInt(EnumFourBit.BIT_3SPARE)) Then chk_3Spare(iIndex).Checked = True Else chk_3Spare(iIndex).Checked = False
        If UartDatRx.Gb(Dat, CInt(EnumFourBit.BIT_4SPARE)) Then chk_4Spare(iIndex).Checked = True Else chk_4Spare(iIndex).Checked = False

    End Sub

End Module
