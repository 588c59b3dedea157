' Stand-in for the maker's TeldalinLNG library: only the base language is known here.
Public Class Lang
    ''' <summary>Returns the text of the given id in the current language; the stand-in has only the base (Czech) text.</summary>
    Public Shared Function Text(ByVal id As Integer, ByVal zakladniText As String) As String
        Return zakladniText
    End Function
End Class
