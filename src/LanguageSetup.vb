''' <summary>
''' UI texts of the 8 languages of menuLng (English, ViệtName, เมืองไทย, 简体中文, 中文繁體, Indonesia,
''' Malaysia, Pilipinas), and the Help menu's documents.
''' </summary>
Module LanguageSetup
    ''' <summary>
    ''' One row of 8 texts per index, in menuLng's order. Where a language's text is not known the
    ''' English one stands in.
    ''' </summary>
    Private LngText As New Dictionary(Of Integer, String())

    Public Const HELP_FILE1 As String = "UserManual.txt"        '使用说明书
    Public Const HELP_FILE2 As String = "TypicalOperations.txt" '典型操作

    ''' <summary>
    ''' The text of index i in the language iniLng.
    ''' </summary>
    Public Function Lng(ByVal i As Integer) As String
        Return LngText(i)(iniLng)
    End Function

    ''' <summary>
    ''' Fills the table; runs before the first Lng (the status bar's "OFF" at start).
    ''' </summary>
    Public Sub ResetLanguage()
        LngText.Clear()
        LngText(5) = {"Import data", "Nhập dữ liệu", "นำเข้าข้อมูล", "导入数据", "匯入資料", "Impor data", "Import data", "I-import ang data"}
        LngText(30) = {"INJ VE", "Lượng phun", "ปริมาณการฉีดน้ำมัน", "喷油量", "噴油量", "Jumlah injeksi", "Jumlah suntikan", "INJ VE"}
        LngText(31) = {"INJ Angle", "Góc phun", "มุมการฉีด", "喷油提前角", "噴油提前角", "Sudut injeksi", "Sudut suntikan", "INJ Angle"}
        LngText(32) = {"IGN Angle", "Góc đánh lửa", "มุมจุดระเบิด", "点火角度", "點火角度", "Sudut pengapian", "Sudut pencucuhan", "IGN Angle"}
        LngText(33) = {"IGN Time", "IGN Time", "IGN Time", "贮能时间", "貯能時間", "IGN Time", "IGN Time", "IGN Time"}
        LngText(34) = {"AFR", "AFR", "AFR", "空燃比", "空燃比", "AFR", "AFR", "AFR"}
        LngText(35) = {"ECT Comp INJ", "ECT Comp INJ", "ECT Comp INJ", "缸温补偿喷油", "缸溫補償噴油", "ECT Comp INJ", "ECT Comp INJ", "ECT Comp INJ"}
        LngText(36) = {"ECT Comp IGN", "ECT Comp IGN", "ECT Comp IGN", "缸温补偿点火", "缸溫補償點火", "ECT Comp IGN", "ECT Comp IGN", "ECT Comp IGN"}
        LngText(37) = {"MAP Comp INJ", "MAP Comp INJ", "MAP Comp INJ", "进气压力补偿", "進氣壓力補償", "MAP Comp INJ", "MAP Comp INJ", "MAP Comp INJ"}
        LngText(38) = {"Idle and Limit", "Idle and Limit", "Idle and Limit", "怠速与限速", "怠速與限速", "Idle and Limit", "Idle and Limit", "Idle and Limit"}
        LngText(39) = {"Options", "Tùy chọn", "ตัวเลือก", "其它选项", "其它選項", "Opsi", "Pilihan", "Options"}
        LngText(43) = {"MAP Motor", "MAP Motor", "MAP Motor", "进气压力马达", "進氣壓力馬達", "MAP Motor", "MAP Motor", "MAP Motor"}
        LngText(44) = {"ECT Motor", "ECT Motor", "ECT Motor", "缸温马达", "缸溫馬達", "ECT Motor", "ECT Motor", "ECT Motor"}
        LngText(45) = {"ECT Voltage", "ECT Voltage", "ECT Voltage", "缸温电压", "缸溫電壓", "ECT Voltage", "ECT Voltage", "ECT Voltage"}
        LngText(46) = {"IAT Voltage", "IAT Voltage", "IAT Voltage", "进气温度电压", "進氣溫度電壓", "IAT Voltage", "IAT Voltage", "IAT Voltage"}
        LngText(47) = {"MAP Voltage", "MAP Voltage", "MAP Voltage", "进气压力电压", "進氣壓力電壓", "MAP Voltage", "MAP Voltage", "MAP Voltage"}
        LngText(48) = {"AFR Voltage", "AFR Voltage", "AFR Voltage", "空燃比电压", "空燃比電壓", "AFR Voltage", "AFR Voltage", "AFR Voltage"}
        LngText(49) = {"IAT Comp INJ", "IAT Comp INJ", "IAT Comp INJ", "进气温度补偿喷油", "進氣溫度補償噴油", "IAT Comp INJ", "IAT Comp INJ", "IAT Comp INJ"}
        LngText(50) = {"Spare", "Dự phòng", "สำรอง", "备用", "備用", "Cadangan", "Simpanan", "Reserba"}
        LngText(51) = {"Extra Adjust", "Extra Adjust", "Extra Adjust", "额外调整", "額外調整", "Extra Adjust", "Extra Adjust", "Extra Adjust"}
        LngText(94) = {"ECT Start Add", "ECT Start Add", "ECT Start Add", "缸温启动增量", "缸溫啟動增量", "ECT Start Add", "ECT Start Add", "ECT Start Add"}
        LngText(98) = {"The file cannot be opened.", "Không mở được tệp.", "ไม่สามารถเปิดไฟล์ได้", "文件打开错误。", "檔案開啟錯誤。", "File tidak dapat dibuka.", "Fail tidak dapat dibuka.", "Hindi mabuksan ang file."}
        LngText(108) = {"Send all data to the ECU?", "Gửi tất cả dữ liệu đến ECU?", "ส่งข้อมูลทั้งหมดไปยัง ECU?", "发送所有数据到ECU？", "傳送所有資料到ECU？", "Kirim semua data ke ECU?", "Hantar semua data ke ECU?", "Ipadala ang lahat ng data sa ECU?"}
        LngText(109) = {"Restore the factory data?", "Khôi phục dữ liệu gốc?", "คืนค่าข้อมูลจากโรงงาน?", "恢复出厂数据？", "恢復出廠資料？", "Kembalikan data pabrik?", "Pulihkan data kilang?", "Ibalik ang factory data?"}
        LngText(110) = {"Read all data from the ECU?", "Đọc tất cả dữ liệu từ ECU?", "อ่านข้อมูลทั้งหมดจาก ECU?", "读取ECU全部数据？", "讀取ECU全部資料？", "Baca semua data dari ECU?", "Baca semua data dari ECU?", "Basahin ang lahat ng data mula sa ECU?"}
        LngText(111) = {"Off", "Tắt", "ปิด", "关闭", "關閉", "Mati", "Tutup", "Sarado"}
        LngText(112) = {"Normal", "Bình thường", "ปกติ", "正常", "正常", "Normal", "Normal", "Normal"}
        LngText(113) = {"Checking", "Đang kiểm tra", "กำลังตรวจสอบ", "检测", "檢測", "Memeriksa", "Menyemak", "Sinusuri"}
        LngText(114) = {"Not connected", "Chưa kết nối", "ไม่ได้เชื่อมต่อ", "未接", "未接", "Tidak terhubung", "Tidak disambung", "Hindi nakakonekta"}
        LngText(116) = {"The ECU is not connected.", "ECU chưa kết nối.", "ECU ไม่ได้เชื่อมต่อ", "未连接ECU。", "未連接ECU。", "ECU tidak terhubung.", "ECU tidak disambung.", "Hindi nakakonekta ang ECU."}
        LngText(119) = {"AFR Record", "Ghi AFR", "บันทึก AFR", "AFR记录", "AFR記錄", "Rekam AFR", "Rakam AFR", "I-record ang AFR"}
        LngText(120) = {"AFR Pause", "Tạm dừng AFR", "หยุด AFR ชั่วคราว", "AFR暂停", "AFR暫停", "Jeda AFR", "Jeda AFR", "I-pause ang AFR"}
        LngText(130) = {"Auto Shift", "Auto Shift", "Auto Shift", "自动换档", "自動換檔", "Auto Shift", "Auto Shift", "Auto Shift"}
    End Sub

    ''' <summary>
    ''' Puts the texts of iniLng on the page labels, the import menu and the status bar.
    ''' </summary>
    Public Sub SetupLanguage()
        With FrmMain
            .tspBtnOilTime1.Text = Lng(30)
            .tspBtnOilAngle2.Text = Lng(31)
            .tspBtnIgnAngle3.Text = Lng(32)
            .tspBtnIgnTime4.Text = Lng(33)
            .tspBtnAFR5.Text = Lng(34)
            .tspBtnCompEctInj7.Text = Lng(35)
            .tspBtnCompEctIgn8.Text = Lng(36)
            .tspBtnCompMap9.Text = Lng(37)
            .tspBtnIdleLimit6.Text = Lng(38)
            .tspBtnOptionA.Text = Lng(39)
            ' The status bar keeps its state: OFF, NORM, CHECK or ERROR is known by its text
            ' (Lng 111 to 114) in any language.
            Dim sState() As String = {"OFF", "NORM", "CHECK", "ERROR"}
            For i As Integer = 0 To 3
                If Array.IndexOf(LngText(111 + i), .tspLblUart.Text) >= 0 Then
                    proStatusBar(sState(i))
                    Exit For
                End If
            Next
        End With
        Call AddMenuLanguage()
    End Sub

    Public Sub __SetupEvvirioMenuIcon()
        ' Only the menu items of the bar; menuLng is a combo box.
        For Each Obj As ToolStripItem In FrmMain.MenuStrip.Items
            If TypeOf Obj Is ToolStripMenuItem Then __EvvirioMenuIcon(Obj)
        Next
    End Sub

    ''' <summary>
    ''' Reads the config file (written with defaults when missing or broken) and shows its language.
    ''' menuLng's handler does nothing before FrmMain_Load_Over.
    ''' </summary>
    Public Sub ReadSystemLanguage()
        Call __ReadIniConfig()
        FrmMain.menuLng.SelectedIndex = iniLng
    End Sub

    ''' <summary>
    ''' Opens a document or link with the system's viewer.
    ''' </summary>
    Public Sub proOpenDocument(ByVal s As String)
        Try
            Process.Start(s)
        Catch ex As Exception
            proMsgBox(ex.Message)
        End Try
    End Sub

    Public Sub proAbout()
        With Customer
            MsgBox(.Name & " ECU Pro" & vbCrLf & "Ver " & ReturnVersions() & vbCrLf & vbCrLf & .Company & vbCrLf & .URL, MsgBoxStyle.Information, FrmMain.menuAbout.Text)
        End With
    End Sub
End Module
