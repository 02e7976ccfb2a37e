''' <summary>
''' Holds four Long values, one for each of normal, autumn, winter and spring, which the constructor
''' sets together.
''' </summary>
Public Class SeasonHeaderLine
    Public normal As Long
    Public autumn As Long
    Public winter As Long
    Public spring As Long
    Public Sub New(ByVal normal As Long, ByVal autumn As Long, ByVal winter As Long, ByVal spring As Long)
        Me.normal = normal
        Me.autumn = autumn
        Me.winter = winter
        Me.spring = spring
    End Sub
End Class
