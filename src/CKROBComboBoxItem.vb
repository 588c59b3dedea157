''' <summary>
''' Pairs an Id with display Text, which ToString returns; the two-argument constructor also stores
''' an upper-cased copy in UpperText.
''' </summary>
Public Class CKROBComboBoxItem

    Public Id As Object
    Public Text As String
    Public UpperText As String

    Public Sub New()

    End Sub
    Public Sub New(ByVal fo_Id As Object, ByVal fc_Text As String)
        Id = fo_Id
        Text = fc_Text
        UpperText = Text.ToUpper()
    End Sub
    Public Overrides Function ToString() As String
        Return Text
    End Function
End Class
