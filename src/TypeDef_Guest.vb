' Chooses the branding of one build from the constant Guest and checks a brand number reported by
' the ECU against it. proGuest sets the main form's icon and colours, the shared logo image and
' the module-level Customer structure. It then derives Customer.Name, Customer.Company and a
' second background colour. proGuestOk decides from BLogin and UartByte1(32) whether the connected
' unit is accepted. On acceptance it calls the Integer overload of proGuestEvvirio, which sets
' whether Chk_TrueFalse can be edited and then hands the number to proShowEcuGuest, which turns it
' into a brand name for proPlaceGuest; importing WhichCustomer lets Code be named without a
' prefix.
Imports norteRen.TypeDef_Guest.WhichCustomer

Module TypeDef_Guest
    ''' <summary>
    ''' Holds the branding values proGuest chooses; its nested Code enum numbers the brands.
    ''' </summary>
    Public Structure WhichCustomer
        ''' <summary>
        ''' Set by proGuest from the enum member name of Guest, with underscores turned into spaces.
        ''' </summary>
        Public Name As String
        ''' <summary>
        ''' Always rebuilt from Name at the end of proGuest, after the brand cases have run.
        ''' </summary>
        Public Company As String
        Public URL As String
        ''' <summary>
        ''' Every case of proGuest sets this, and PicBackColor1 is computed from it afterwards.
        ''' </summary>
        Public PicBackColor As Color
        ''' <summary>
        ''' Only the EVVIRIO case of proGuest assigns this field.
        ''' </summary>
        Public picBackImg As Image
        ''' <summary>
        ''' Derived in proGuest by shifting each channel of PicBackColor modulo 256. No brand case
        ''' assigns it directly.
        ''' </summary>
        Public PicBackColor1 As Color
        ''' <summary>
        ''' Every case of proGuest sets both header colours; most use a yellow back with red text.
        ''' </summary>
        Public HeadersBackColor As Color
        Public HeadersForeColor As Color
        Public myGridColor As Color
        Public LedStyle As Boolean '自己定義的使用
        Public NewFunction As Boolean


        ''' <summary>
        ''' Members take the values 0, 1, 2 and so on in declaration order, so DORMEVIO is 28 and
        ''' ECU_LAST is 36. Inserting or reordering members renumbers everything after them. That
        ''' changes which brand Guest picks and what a reported number means in proGuestOk and
        ''' proShowEcuGuest. ECU_LAST has to stay last because both name lookups loop from 0 up to
        ''' it.
        ''' </summary>
        Enum Code
            FENRIFEN '0
            EVVIRIO '1
            Naito
            General
            BRALEVEL
            LANVAREX
            DORREDOR
            ZENVITO
            TALDAREN
            ATE
            GALVOFEN
            GARREREL
            LEO
            SOLRAVEL
            KING_Drag
            JalveRio
            Dalrivio
            RalroTro
            GHOST
            RALLENIA
            GSM
            MB
            OBMENIA
            SOLNENO
            VELVELIO_RACING
            DALTETRO
            VALMEMEX
            RALNEVAN
            DORMEVIO
            IXVIREX
            TORVIVIK
            MELTENEX
            CALNONIX_R
            ZENVEREL
            CALRIREN
            ECU
            ECU_LAST
        End Enum
    End Structure
    ''' <summary>
    ''' Single shared instance filled by proGuest. Fields that neither the defaults nor the chosen
    ''' case set keep whatever value they held before the call.
    ''' </summary>
    Public Customer As WhichCustomer

    ''' <summary>
    ''' Being a Const, it makes the Select in proGuest take the same branch for a whole build. With
    ''' DORMEVIO it equals 28, so without login level 2 or 3, proGuestOk accepts a unit only when
    ''' UartByte1(32) is 28.
    ''' </summary>
    Public Const Guest As Byte = Code.DORMEVIO
    ''' <summary>
    ''' Unlike the Integer overload, this one only forces Chk_TrueFalse on for an Evvirio build. It
    ''' never changes the box's Enabled state or the shown brand.
    ''' </summary>
    Public Sub proGuestEvvirio()
        With FrmMain
            If __IsEvvirio() Then
                If .Chk_TrueFalse.Checked = False Then .Chk_TrueFalse.Checked = True
            End If
        End With
    End Sub

    Public Sub proGuest()
        With FrmMain
            ' These are defaults. A case below overrides them only where it sets the same field,
            ' as LEO does for LedStyle and NewFunction, and EVVIRIO and KING_Drag do for the grid
            ' colour.
            Customer.URL = "mailto:support@vendor.example"
            Customer.myGridColor = Color.MediumAquamarine
            Customer.LedStyle = False
            Customer.NewFunction = True

            ' Brands with no case of their own, namely General, RALLENIA, GSM, OBMENIA and
            ' ECU_LAST, reach Case Else. It gives them the general icon and a dark red background
            ' but leaves picLogoImg as it was.
            Select Case Guest
                Case Code.EVVIRIO
                    .Icon = My.Resources.ICON_Evvirio
                    frmColorSetup.Icon = .Icon
                    picLogoImg = My.Resources.Brand_EVVIRIO
                    Customer.PicBackColor = Color.ForestGreen
                    Customer.picBackImg = My.Resources.bgEvvirio
                    ' The form's BackColor is changed only here and in the KING_Drag case; every
                    ' other brand keeps the form's existing background.
                    .BackColor = Color.MintCream
                    Customer.HeadersBackColor = Color.FromArgb(29, 29, 29)
                    Customer.HeadersForeColor = Color.FromArgb(182, 182, 182)
                    Customer.myGridColor = Color.LightSkyBlue
                Case Code.Naito
                    .Icon = My.Resources.ICON_Naito
                    Customer.PicBackColor = Color.ForestGreen
                    picLogoImg = My.Resources.Brand_Naito
                    Customer.HeadersBackColor = Color.Yellow
                    Customer.HeadersForeColor = Color.Red
                Case Code.MB
                    .Icon = My.Resources.ICON_MB_Performance
                    picLogoImg = My.Resources.Brand_MB_Performance
                    Customer.PicBackColor = Color.LightSlateGray
                    Customer.Company = Customer.Name & " Electronics Co., LTD"
                    Customer.HeadersBackColor = Color.FromArgb(20, 20, 20)
                    Customer.HeadersForeColor = Color.White
                Case Code.ATE
                    .Icon = My.Resources.ICON_ATE
                    Customer.PicBackColor = Color.MediumSeaGreen
                    picLogoImg = My.Resources.Brand_ATE
                    Customer.HeadersBackColor = Color.Aquamarine
                    Customer.HeadersForeColor = Color.Red
                Case Code.FENRIFEN
                    .Icon = My.Resources.ICON_FENRIFEN
                    picLogoImg = My.Resources.Brand_FENRIFEN
                    Customer.PicBackColor = Color.LightSlateGray
                    Customer.HeadersBackColor = Color.Yellow
                    Customer.HeadersForeColor = Color.Red
                Case Code.GHOST
                    .Icon = My.Resources.ICON_GHOST
                    picLogoImg = My.Resources.Brand_GHOST
                    Customer.PicBackColor = Color.ForestGreen
                    Customer.HeadersBackColor = Color.Yellow
                    Customer.HeadersForeColor = Color.Red
                Case Code.Dalrivio
                    .Icon = My.Resources.ICON_Dalrivio
                    picLogoImg = My.Resources.Brand_Dalrivio
                    Customer.PicBackColor = Color.Black
                    Customer.HeadersBackColor = Color.Yellow
                    Customer.HeadersForeColor = Color.Red
                Case Code.RALNEVAN
                    .Icon = My.Resources.ICON_RALNEVAN
                    picLogoImg = My.Resources.Brand_RALNEVAN
                    Customer.PicBackColor = Color.Black
                    Customer.HeadersBackColor = Color.Yellow
                    Customer.HeadersForeColor = Color.Red
                ' This is the branch the current value of Guest selects.
                Case Code.DORMEVIO
                    .Icon = My.Resources.ICON_DORMEVIO
                    picLogoImg = My.Resources.Brand_DORMEVIO
                    Customer.PicBackColor = Color.Black
                    Customer.HeadersBackColor = Color.Yellow
                    Customer.HeadersForeColor = Color.Red
                Case Code.RalroTro
                    .Icon = My.Resources.ICON_RalroTro
                    picLogoImg = My.Resources.Brand_RalroTro
                    Customer.PicBackColor = Color.Black
                    Customer.HeadersBackColor = Color.Yellow
                    Customer.HeadersForeColor = Color.Red
                Case Code.TALDAREN
                    .Icon = My.Resources.ICON_TALDAREN
                    picLogoImg = My.Resources.Brand_taldaren
                    Customer.PicBackColor = Color.LimeGreen
                    Customer.HeadersBackColor = Color.Yellow
                    Customer.HeadersForeColor = Color.Red
                Case Code.KING_Drag
                    .Icon = My.Resources.ICON_GarlaTec
                    Customer.PicBackColor = Color.DarkCyan
                    picLogoImg = My.Resources.Brand_GarlaTec
                    .BackColor = Color.MintCream
                    Customer.HeadersBackColor = Color.SteelBlue
                    Customer.HeadersForeColor = Color.White
                    Customer.myGridColor = Color.LightSkyBlue
                Case Code.VALMEMEX
                    .Icon = My.Resources.ICON_VALMEMEX
                    Customer.PicBackColor = Color.ForestGreen
                    picLogoImg = My.Resources.Brand_VALMEMEX
                    Customer.HeadersBackColor = Color.Yellow
                    Customer.HeadersForeColor = Color.Red
                Case Code.JalveRio
                    .Icon = My.Resources.ICON_JalveRio
                    Customer.PicBackColor = Color.BlueViolet
                    picLogoImg = My.Resources.Brand_JalveRio
                    Customer.HeadersBackColor = Color.Yellow
                    Customer.HeadersForeColor = Color.Red
                Case Code.SOLRAVEL
                    .Icon = My.Resources.ICON_SOLRAVEL
                    Customer.PicBackColor = Color.Black
                    picLogoImg = My.Resources.Brand_SOLRAVEL
                    Customer.HeadersBackColor = Color.Yellow
                    Customer.HeadersForeColor = Color.Red
                Case Code.LEO
                    .Icon = My.Resources.ICON_LEO
                    Customer.PicBackColor = Color.DarkBlue
                    picLogoImg = My.Resources.Brand_LEO
                    Customer.HeadersBackColor = Color.DarkBlue
                    Customer.HeadersForeColor = Color.White
                    Customer.LedStyle = True
                    Customer.NewFunction = False
                Case Code.BRALEVEL
                    .Icon = My.Resources.ICON_BRALEVEL
                    Customer.PicBackColor = Color.Black
                    picLogoImg = My.Resources.Brand_Bralevel
                    Customer.HeadersBackColor = Color.Yellow
                    Customer.HeadersForeColor = Color.Red
                Case Code.ZENVITO
                    .Icon = My.Resources.ICON_ZENVITO
                    Customer.PicBackColor = Color.Black
                    picLogoImg = My.Resources.Brand_ZENVITO
                    Customer.HeadersBackColor = Color.Yellow
                    Customer.HeadersForeColor = Color.Red
                Case Code.GALVOFEN
                    .Icon = My.Resources.ICON_GALVOFEN
                    Customer.PicBackColor = Color.Black
                    picLogoImg = My.Resources.Brand_GALVOFEN
                    Customer.HeadersBackColor = Color.Yellow
                    Customer.HeadersForeColor = Color.Red
                Case Code.LANVAREX
                    .Icon = My.Resources.ICON_LANVAREX
                    Customer.PicBackColor = Color.Black
                    picLogoImg = My.Resources.Brand_Bralevel
                    Customer.HeadersBackColor = Color.Yellow
                    Customer.HeadersForeColor = Color.Red
                Case Code.DORREDOR
                    .Icon = My.Resources.ICON_DORREDOR
                    Customer.PicBackColor = Color.Black
                    picLogoImg = My.Resources.Brand_DORREDOR
                    Customer.HeadersBackColor = Color.Yellow
                    Customer.HeadersForeColor = Color.Red
                Case Code.GARREREL
                    .Icon = My.Resources.ICON_GARREREL
                    picLogoImg = My.Resources.Brand_GARREREL
                    Customer.PicBackColor = Color.Black
                    Customer.HeadersBackColor = Color.Yellow
                    Customer.HeadersForeColor = Color.Red
                Case Code.DALTETRO
                    .Icon = My.Resources.ICON_DALTETRO
                    Customer.PicBackColor = Color.Green
                    picLogoImg = My.Resources.Brand_DALTETRO
                    Customer.HeadersBackColor = Color.Yellow
                    Customer.HeadersForeColor = Color.Red
                Case Code.VELVELIO_RACING
                    .Icon = My.Resources.ICON_VELVELIO
                    Customer.PicBackColor = Color.Blue
                    picLogoImg = My.Resources.Brand_VELVELIO
                    Customer.HeadersBackColor = Color.Yellow
                    Customer.HeadersForeColor = Color.Red
                Case Code.SOLNENO
                    .Icon = My.Resources.ICON_SOLNENO
                    Customer.PicBackColor = Color.FromArgb(12, 77, 162)
                    picLogoImg = My.Resources.Brand_SOLNENO
                    Customer.HeadersBackColor = Color.Yellow
                    Customer.HeadersForeColor = Color.Red
                Case Code.IXVIREX
                    .Icon = My.Resources.ICON_IXVIREX
                    Customer.PicBackColor = Color.FromArgb(12, 77, 162)
                    picLogoImg = My.Resources.Brand_IXVIREX
                    Customer.HeadersBackColor = Color.Yellow
                    Customer.HeadersForeColor = Color.Red
                Case Code.TORVIVIK
                    .Icon = My.Resources.ICON_TORVIVIK
                    Customer.PicBackColor = Color.ForestGreen
                    picLogoImg = My.Resources.Brand_TORVIVIK
                    Customer.HeadersBackColor = Color.Yellow
                    Customer.HeadersForeColor = Color.Red
                Case Code.MELTENEX
                    .Icon = My.Resources.ICON_MELTENEX
                    Customer.PicBackColor = Color.FromArgb(12, 77, 162)
                    picLogoImg = My.Resources.Brand_MELTENEX
                    Customer.HeadersBackColor = Color.Yellow
                    Customer.HeadersForeColor = Color.Red
                Case Code.ZENVEREL
                    .Icon = My.Resources.ICON_ZENVEREL
                    Customer.PicBackColor = Color.ForestGreen
                    picLogoImg = My.Resources.Brand_ZENVEREL
                    Customer.HeadersBackColor = Color.Yellow
                    Customer.HeadersForeColor = Color.Red
                Case Code.CALRIREN
                    .Icon = My.Resources.ICON_CALRIREN
                    Customer.PicBackColor = Color.CadetBlue
                    picLogoImg = My.Resources.Brand_CALRIREN
                    Customer.HeadersBackColor = Color.CadetBlue
                    Customer.HeadersForeColor = Color.Yellow
                Case Code.CALNONIX_R
                    .Icon = My.Resources.ICON_CALNONIX
                    Customer.PicBackColor = Color.FromArgb(12, 77, 162)
                    picLogoImg = My.Resources.Brand_CALNONIX
                    Customer.HeadersBackColor = Color.Yellow
                    Customer.HeadersForeColor = Color.Red
                Case Code.ECU
                    ' The ECU member uses the GSM icon and logo resources, while the GSM member
                    ' itself falls through to Case Else. This is also the only case that touches
                    ' picLogo.Visible.
                    .Icon = My.Resources.ICON_GSM
                    picLogoImg = My.Resources.Brand_GSM
                    picLogo.Visible = True
                    Customer.PicBackColor = Color.LightSlateGray
                    Customer.HeadersBackColor = Color.Yellow
                    Customer.HeadersForeColor = Color.Red
                Case Else
                    .Icon = My.Resources.ICON_General
                    Customer.PicBackColor = Color.DarkRed
                    Customer.HeadersBackColor = Color.Yellow
                    Customer.HeadersForeColor = Color.Red
            End Select

            ' Guest always lies between 0 and ECU_LAST, so this loop always finds a match. For
            ' example, VELVELIO_RACING becomes Name "VELVELIO RACING" and Company "VELVELIO RACING
            ' Electronics Co., LTD".
            For i As Integer = 0 To Code.ECU_LAST
                If i = Guest Then
                    ' Parse receives i converted to its decimal text, such as "28". It accepts
                    ' that as a numeric value, so ToString returns the member name, DORMEVIO here.
                    Customer.Name = [Enum].Parse(GetType(WhichCustomer.Code), i).ToString.Replace("_"c, " "c)
                    ' Because this runs after the Select, it replaces any Company a brand case set
                    ' above.
                    Customer.Company = Customer.Name & " Electronics Co., LTD"
                    Exit For
                End If
            Next

            ' Red is shifted by 237, green by 80 and blue by 159, each modulo 256. The Byte
            ' channels widen to Integer before the addition, so nothing overflows before Mod.
            ' Black, used by DORMEVIO, gives (237, 80, 159), and ForestGreen (34, 139, 34) gives
            ' (15, 219, 193). FromArgb with three arguments makes the result fully opaque.
            Dim newR As Byte = (Customer.PicBackColor.R + 255 - 18) Mod 256
            Dim newG As Byte = (Customer.PicBackColor.G + 255 - 175) Mod 256
            Dim newB As Byte = (Customer.PicBackColor.B + 255 - 96) Mod 256
            Customer.PicBackColor1 = Color.FromArgb(newR, newG, newB)

            ' Set after the Select so that every brand, not only EVVIRIO, gives frmColorSetup the
            ' same icon as the main form.
            frmColorSetup.Icon = .Icon
        End With

    End Sub

    ''' <summary>
    ''' Uses the same name lookup as proGuest, so 32 becomes "CALNONIX R". When Dat lies outside 0
    ''' to 36 the loop never matches and proPlaceGuest receives Nothing.
    ''' </summary>
    Public Sub proShowEcuGuest(ByVal Dat As Integer)
        Dim Get_brand As String
        For i As Integer = 0 To WhichCustomer.Code.ECU_LAST
            If i = Dat Then
                Get_brand = [Enum].Parse(GetType(WhichCustomer.Code), i).ToString.Replace("_"c, " "c)
                Exit For
            End If
        Next
        proPlaceGuest(Get_brand)
    End Sub
    ''' <summary>
    ''' For an Evvirio build, only BLogin 3 may change Chk_TrueFalse. Any other login has it forced
    ''' on and locked. Other builds leave it editable.
    ''' </summary>
    Public Sub proGuestEvvirio(ByVal Dat As Integer)
        With FrmMain.Chk_TrueFalse
            If __IsEvvirio() Then
                If BLogin = 3 Then
                    .Enabled = True
                Else
                    .Enabled = False
                    If .Checked = False Then .Checked = True
                End If
            Else
                .Enabled = True
            End If
        End With
        ' Runs on every path, so the reported brand is shown whether or not the checkbox was
        ' locked.
        proShowEcuGuest(Dat)
    End Sub
    Public Function proGuestOk() As Boolean
        ' Login levels 2 and 3 accept any brand number in UartByte1(32). Any other level needs
        ' that byte to equal Guest.
        If BLogin = 2 Or BLogin = 3 Then
            proGuestEvvirio(UartByte1(32))
            Return True
        ElseIf UartByte1(32) = Guest Then
            proGuestEvvirio(UartByte1(32))
            Return True
        End If
        ' On rejection proGuestEvvirio is not called, so Chk_TrueFalse and the shown brand stay as
        ' they were.
        Return False
    End Function
End Module
