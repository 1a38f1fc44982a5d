''' <summary>
''' The main window's events: thin handlers that call the module routines.
''' </summary>
Public Class FrmMain

    Private Sub FrmMain_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Call Reset_FrmMain()
        iiiiiiiii = True
        Call proChangeSize()
        Call proToolStrip2(SwObjFun, SwObjNumber)
    End Sub

    Private Sub FrmMain_Resize(sender As Object, e As EventArgs) Handles MyBase.Resize
        Call proChangeSize()
    End Sub

    Private Sub FrmMain_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        Call PositiveCloseUart()
    End Sub

    Private Sub FrmMain_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        Call proLogin(e, Me)
    End Sub

    '---------- ECU link: timers and the ECU button ----------

    '---------- ECU transfers ----------

    '---------- Pages, gauges and switches ----------

    '---------- Tune files ----------

    '---------- Editing the tables ----------
    Private Sub menuF1_Click(sender As Object, e As EventArgs) Handles menuF1.Click
        Call proKeyIn(InputDgv, New KeyEventArgs(Keys.F1))
    End Sub

    Private Sub menuF2_Click(sender As Object, e As EventArgs) Handles menuF2.Click
        Call proKeyIn(InputDgv, New KeyEventArgs(Keys.F2))
    End Sub

    Private Sub menuF3_Click(sender As Object, e As EventArgs) Handles menuF3.Click
        Call proKeyIn(InputDgv, New KeyEventArgs(Keys.F3))
    End Sub

    Private Sub menuF4_Click(sender As Object, e As EventArgs) Handles menuF4.Click
        Call proKeyIn(InputDgv, New KeyEventArgs(Keys.F4))
    End Sub

    Private Sub menuF5_Click(sender As Object, e As EventArgs) Handles menuF5.Click
        Call proKeyIn(InputDgv, New KeyEventArgs(Keys.F5))
    End Sub

    Private Sub menuF6_Click(sender As Object, e As EventArgs) Handles menuF6.Click
        Call proKeyIn(InputDgv, New KeyEventArgs(Keys.F6))
    End Sub

    Private Sub menuI_Click(sender As Object, e As EventArgs) Handles menuI.Click
        Call proKeyIn(InputDgv, New KeyEventArgs(Keys.I))
    End Sub

    Private Sub tspAdd_Click(sender As Object, e As EventArgs) Handles tspAdd.Click
        Call proAddSub(InputDgv, True)
    End Sub

    Private Sub tspSub_Click(sender As Object, e As EventArgs) Handles tspSub.Click
        Call proAddSub(InputDgv, False)
    End Sub

    Private Sub txtInput_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtInput.KeyPress
        Call proTxtOnlyNumber(e, sender)
    End Sub

    Private Sub menuCopyTo_DropDownOpening(sender As Object, e As EventArgs) Handles menuCopyTo.DropDownOpening
        Call proMenuIfEnable(menuCopyTo1)
        Call proMenuIfEnable(menuCopyTo2)
        Call proMenuIfEnable(menuCopyTo3)
        Call proMenuIfEnable(menuCopyTo4)
    End Sub

    Private Sub menuCopyTo1_Click(sender As Object, e As EventArgs) Handles menuCopyTo1.Click
        Call proCopyDgvTo(1)
    End Sub

    Private Sub menuCopyTo2_Click(sender As Object, e As EventArgs) Handles menuCopyTo2.Click
        Call proCopyDgvTo(2)
    End Sub

    Private Sub menuCopyTo3_Click(sender As Object, e As EventArgs) Handles menuCopyTo3.Click
        Call proCopyDgvTo(3)
    End Sub

    Private Sub menuCopyTo4_Click(sender As Object, e As EventArgs) Handles menuCopyTo4.Click
        Call proCopyDgvTo(4)
    End Sub

    Private Sub menuCopyToAll_Click(sender As Object, e As EventArgs) Handles menuCopyToAll.Click
        Call proCopyDgvTo(0)
    End Sub

    Private Sub menuFirstAutoEight_Click(sender As Object, e As EventArgs) Handles menuFirstAutoEight.Click
        Call proAutoReckonEight()
    End Sub

    '---------- AFR windows ----------

    '---------- Login and passwords ----------

    '---------- Language, colours and Help ----------

End Class
