''' <summary>
''' Creates shared Font objects once, when the module is first used, and exposes them as public
''' mutable fields so every form draws with the same instances. Nearly all use the family named by
''' GuestFont at Regular style. FONT_FRM_COM and FONT_CLOSE are Bold, and FontLbl_AA uses a separate
''' family. Reassigning a field changes it for every later reader, and the replaced Font is not
''' disposed here.
''' </summary>
Module TypeDef_Font

    Public Const GuestFont As String = "Microsoft YaHei UI"

    Public FontMain As Font = New Font(TypeDef_Font.GuestFont, 11, FontStyle.Regular)
    Public Font_Tab As Font = New Font(TypeDef_Font.GuestFont, 12, FontStyle.Regular)

    ''' <summary>
    ''' Font_Tab_0 to Font_Tab_16 grow by one point each, so Font_Tab_k is k + 7 points: Font_Tab_0
    ''' is 7, Font_Tab_5 is 12 (the same size as Font_Tab), and Font_Tab_16 is 23.
    ''' </summary>
    Public Font_Tab_0 As Font = New Font(TypeDef_Font.GuestFont, 7, FontStyle.Regular)
    Public Font_Tab_1 As Font = New Font(TypeDef_Font.GuestFont, 8, FontStyle.Regular)
    Public Font_Tab_2 As Font = New Font(TypeDef_Font.GuestFont, 9, FontStyle.Regular)
    Public Font_Tab_3 As Font = New Font(TypeDef_Font.GuestFont, 10, FontStyle.Regular)
    Public Font_Tab_4 As Font = New Font(TypeDef_Font.GuestFont, 11, FontStyle.Regular)
    Public Font_Tab_5 As Font = New Font(TypeDef_Font.GuestFont, 12, FontStyle.Regular)
    Public Font_Tab_6 As Font = New Font(TypeDef_Font.GuestFont, 13, FontStyle.Regular)
    Public Font_Tab_7 As Font = New Font(TypeDef_Font.GuestFont, 14, FontStyle.Regular)
    Public Font_Tab_8 As Font = New Font(TypeDef_Font.GuestFont, 15, FontStyle.Regular)
    Public Font_Tab_9 As Font = New Font(TypeDef_Font.GuestFont, 16, FontStyle.Regular)
    Public Font_Tab_10 As Font = New Font(TypeDef_Font.GuestFont, 17, FontStyle.Regular)
    Public Font_Tab_11 As Font = New Font(TypeDef_Font.GuestFont, 18, FontStyle.Regular)
    Public Font_Tab_12 As Font = New Font(TypeDef_Font.GuestFont, 19, FontStyle.Regular)
    Public Font_Tab_13 As Font = New Font(TypeDef_Font.GuestFont, 20, FontStyle.Regular)
    Public Font_Tab_14 As Font = New Font(TypeDef_Font.GuestFont, 21, FontStyle.Regular)
    Public Font_Tab_15 As Font = New Font(TypeDef_Font.GuestFont, 22, FontStyle.Regular)
    Public Font_Tab_16 As Font = New Font(TypeDef_Font.GuestFont, 23, FontStyle.Regular)

    Public FontCircleRT As Font = New Font(TypeDef_Font.GuestFont, 12, FontStyle.Regular)
    Public sCircleRtHeight As Integer = 60

    Public FontSize10 As Font = New Font(TypeDef_Font.GuestFont, 10, FontStyle.Regular)
    Public FontSize12 As Font = New Font(TypeDef_Font.GuestFont, 12, FontStyle.Regular)
    Public FontSize14 As Font = New Font(TypeDef_Font.GuestFont, 14, FontStyle.Regular)

    Public FONT_FRM_COM As Font = New Font(TypeDef_Font.GuestFont, 18, FontStyle.Bold)
    Public FONT_CLOSE As Font = New Font(TypeDef_Font.GuestFont, 20, FontStyle.Bold)

    ''' <summary>
    ''' If this family is not installed, the Font constructor substitutes a default family rather
    ''' than failing.
    ''' </summary>
    Public FontLbl_AA As Font = New Font("DigifaceWide", 18, FontStyle.Regular)

End Module
