' Image helpers. MergeImages builds a strip of a given width from a left cap, a stretched middle
' and a right cap. RotatePic returns a square copy of a bitmap rotated about its centre.
Imports System.Drawing.Drawing2D

Module picModel

    Function MergeImages(ByVal Pic1 As Image, ByVal Pic2 As Image, ByVal Pic3 As Image, ByVal iWidth As Integer) As Image
        'assumes equal size images  
        Dim Gap As Integer = iWidth - Pic1.Width - Pic3.Width
        Dim hh As Integer = Pic1.Height
        Dim _Target As New Bitmap(iWidth, hh)
        Dim g As Graphics = Graphics.FromImage(_Target)
        Dim fullRect As Rectangle = New Rectangle(0, 0, iWidth, hh)
        g.DrawRectangle(Pens.Transparent, fullRect)
        g.FillRectangle(Brushes.Transparent, fullRect)

        ' Example: width 300 with 50- and 40-pixel caps draws the middle at x 50, 213 wide. The
        ' right cap then goes at x 260, over the middle's last 3 pixels. Every part uses Pic1's
        ' height.
        Dim rect As Rectangle = New Rectangle(0, 0, Pic1.Width, hh)
        g.DrawImage(Pic1, rect)
        rect.X = Pic1.Width
        rect.Width = Gap + 3
        g.DrawImage(Pic2, rect)
        rect.X = iWidth - Pic3.Width
        rect.Width = Pic3.Width
        g.DrawImage(Pic3, rect)
        g.Dispose()
        Return _Target
    End Function


    Public Function RotatePic(ByVal pic As Bitmap, ByVal angle As Single) As Bitmap
        '先计算旋转的角度在转化成弧度  

        angle = angle Mod 360
        ' The Mod above keeps the sign, so 450 becomes 90 and -30 stays -30.
        Dim _angle As Double = angle * Math.PI / 180
        Dim _cos As Double = Math.Cos(_angle)
        Dim _sin As Double = Math.Sin(_angle)
        Dim _w As Integer = pic.Width
        '用于存放旋转后的图片  
        Dim _pic As Bitmap = New Bitmap(_w, _w)
        '画板  
        Dim g As Graphics = Graphics.FromImage(_pic)
        '设置旋转后图片显示的质量  
        g.InterpolationMode = InterpolationMode.Bilinear
        g.SmoothingMode = SmoothingMode.HighQuality
        '画板起点坐标（）  
        Dim sp As Point = New Point(0, 0)
        '原画板中心点  
        Dim _rect As New Rectangle(sp.X, sp.Y, _w, _w)
        ' The canvas is w by w and pic is drawn into that square, so a non-square input is
        ' stretched. The translate, rotate and translate-back steps pivot it about this centre
        ' point instead of the top-left corner.
        Dim _mp As New Point(_rect.X + (_rect.Width / 2), _rect.Y + (_rect.Height / 2))
        '旋转第一步   画板以中心点偏移(_mp.X,_mp.Y)  
        g.TranslateTransform(_mp.X, _mp.Y)
        '旋转第二步  旋转画板   
        g.RotateTransform(angle)
        '旋转第三部   将画板左上角离坐标(0,0)位置偏移  
        g.TranslateTransform(-_mp.X, -_mp.Y)
        '将旋转称完移的点画图
        g.DrawImage(pic, _rect)
        '将画板恢复称空白画板  
        g.ResetTransform()
        g.Save()
        g.Dispose()

        RotatePic = (_pic)  '旋转后的图片
    End Function

End Module
