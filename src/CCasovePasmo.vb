''' <summary>
''' Holds one time zone built from a pipe-separated definition: an ID, a UTC offset in hours, a
''' name, and a daylight-saving flag where "S" means northern, "J" southern and anything else never.
''' </summary>
Public Class CCasovePasmo
    Public Enum TypLetniCas
        Nikdy
        SeverniPolokoule
        JizniPolokoule
    End Enum

    Public ID As String = ""
    Public UTCPosun As Double = 0.0
    Public Nazev As String = ""
    Public LetniCas As TypLetniCas = TypLetniCas.Nikdy

    Public Sub New(ByVal fc_def As String)
        ' The definition needs at least four fields, or indexing the split array throws.
        Dim lc() As String = fc_def.Split("|"c)
        Me.ID = lc(0)
        Me.UTCPosun = Convert.ToDouble(lc(1).Replace(",", (1.1).ToString("0.0").Substring(1, 1)))
        Me.Nazev = lc(2)
        If lc(3) = "S" Then
            Me.LetniCas = TypLetniCas.SeverniPolokoule
        ElseIf lc(3) = "J" Then
            Me.LetniCas = TypLetniCas.JizniPolokoule
        Else
            Me.LetniCas = TypLetniCas.Nikdy
        End If
    End Sub
End Class
