Module TypeDef_My
    ''' <summary>
    ''' Caption band of a group box, the unit of the vertical layout; proChangeSize measures it.
    ''' </summary>
    Public GrpStartTop As Integer
    ''' <summary>
    ''' The fan-on temperature cell of Dgv_Option (option 7, ECT), shown as a voltage.
    ''' </summary>
    Public Const OpenFs_Column As Integer = 4
    Public Const OpenFs_Row As Integer = 1
    ''' <summary>
    ''' The twin unit picked with picFirst/picSecond (1 or 2).
    ''' </summary>
    Public iTwin As Integer = 1
End Module
