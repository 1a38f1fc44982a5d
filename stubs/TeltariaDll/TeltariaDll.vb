' Stand-in for the maker's TeltariaDll (not to be had here): only the members norteRen calls.
' Dll_3Des does real TripleDES with this stand-in's own key; Dll_imgMerge really draws the three
' pieces; Dll_SysPc's master-password checks always refuse.
Imports System.Security.Cryptography
Imports System.Text

Namespace TeltariaDll
    Public Class Dll_3Des
        Private Function Des() As TripleDESCryptoServiceProvider
            Dim d As New TripleDESCryptoServiceProvider
            d.Key = Encoding.ASCII.GetBytes("norteRen stand-in 3DES k")
            d.IV = Encoding.ASCII.GetBytes("norteRen")
            Return d
        End Function

        Public Function EncryptData(ByVal s As String) As String
            Dim b As Byte() = Encoding.UTF8.GetBytes(s)
            Using d = Des(), t = d.CreateEncryptor()
                Return Convert.ToBase64String(t.TransformFinalBlock(b, 0, b.Length))
            End Using
        End Function

        ''' <summary>
        ''' Throws CryptographicException (or FormatException) for text that EncryptData did not make.
        ''' </summary>
        Public Function DecryptData(ByVal s As String) As String
            Dim b As Byte()
            Try
                b = Convert.FromBase64String(s)
            Catch ex As FormatException
                Throw New CryptographicException(ex.Message)
            End Try
            Using d = Des(), t = d.CreateDecryptor()
                Return Encoding.UTF8.GetString(t.TransformFinalBlock(b, 0, b.Length))
            End Using
        End Function
    End Class

    Public Class Dll_SysPc
        ' The maker's master passwords: not to be had, so always refused.
        Public Function IsNaitoPassword(ByVal s As String) As Boolean
            Return False
        End Function

        Public Function IsFtcPassword(ByVal s As String) As Boolean
            Return False
        End Function
    End Class

    Public Class Dll_imgMerge
        ''' <summary>
        ''' Left piece, middle piece stretched over the rest, right piece: one image iWidth wide.
        ''' </summary>
        Public Function MergeImages(ByVal left As Image, ByVal middle As Image, ByVal right As Image, ByVal iWidth As Integer) As Image
            Dim h As Integer = Math.Max(left.Height, Math.Max(middle.Height, right.Height))
            Dim bmp As New Bitmap(Math.Max(iWidth, 1), Math.Max(h, 1))
            Using g As Graphics = Graphics.FromImage(bmp)
                Dim midW As Integer = Math.Max(iWidth - left.Width - right.Width, 0)
                g.DrawImage(left, 0, 0, left.Width, h)
                g.DrawImage(middle, left.Width, 0, midW, h)
                g.DrawImage(right, left.Width + midW, 0, right.Width, h)
            End Using
            Return bmp
        End Function
    End Class
End Namespace
