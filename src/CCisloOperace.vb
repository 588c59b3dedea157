''' <summary>
''' Holds a number that is being typed digit by digit, together with the operation that follows it
''' and that operation's priority. The decimal counter is zero before a point is typed, one once the
''' point is typed, and one more than the number of decimals after that. PridejCifru and OdeberCifru
''' rely on that counter to append or drop digits. Setting Cislo recomputes the counter.
''' </summary>
Friend Class CCisloOperace
    Public Const coNic As Integer = 0
    Public Const coPlus As Integer = 1
    Public Const coMinus As Integer = 2
    Public Const coKrat As Integer = 3
    Public Const coDeleno As Integer = 4
    Public Const coRovnaSe As Integer = 5

    Private mn_cislo As Double
    Private mn_operace As Integer
    Private mn_pocetDesMist As Integer

    Public Sub New()
        mn_cislo = 0
        mn_operace = coNic
        mn_pocetDesMist = 0
    End Sub

    Public Sub PridejCifru(ByRef fn_cifra As Double)
        ' A digit extends the number away from zero, on the side of its sign.
        Dim ln_cifra As Double = If(mn_cislo < 0, -fn_cifra, fn_cifra)
        ' Example of the decimal case: 12 with counter 1 gives a divisor of 0.1, so adding 5 makes
        ' 12.5 and the counter becomes 2.
        If mn_pocetDesMist = 0 Then
            mn_cislo = mn_cislo * 10 + ln_cifra
        Else
            Dim ln_delitel As Double = 1
            For i As Integer = 1 To mn_pocetDesMist
                ln_delitel = ln_delitel / 10
            Next

            mn_cislo = mn_cislo + ln_cifra * ln_delitel
            mn_pocetDesMist += 1
        End If
    End Sub


    ''' <summary>
    ''' Reverses PridejCifru. With counter 1, only the point is removed and the value stays the
    ''' same.
    ''' </summary>
    Public Sub OdeberCifru()
        If mn_pocetDesMist = 0 Then
            mn_cislo = mn_cislo \ 10
        ElseIf mn_pocetDesMist = 1 Then
            mn_pocetDesMist = 0
        Else
            ' Example: 12.34 with counter 3 drops to 2, so the divisor is 10 and Fix(123.4)/10
            ' gives 12.3.
            mn_pocetDesMist -= 1
            Dim ln_delitel As Double = 1
            For i As Integer = 1 To mn_pocetDesMist - 1
                ln_delitel = ln_delitel * 10
            Next

            mn_cislo = Fix(mn_cislo * ln_delitel) / ln_delitel
        End If
    End Sub

    Public Property Cislo() As Double
        Get
            Return mn_cislo
        End Get
        Set(ByVal value As Double)
            mn_cislo = value
            Dim ln_delitel As Double = 1
            mn_pocetDesMist = 0
            ' Finds how many decimals reproduce the value; the point counts too, so 2.5 gives 2.
            Do While mn_cislo <> Int(mn_cislo * ln_delitel) / ln_delitel
                ln_delitel *= 10
                mn_pocetDesMist += 1
            Loop
            If mn_pocetDesMist > 0 Then mn_pocetDesMist += 1
        End Set
    End Property

    Public Property Operace() As Integer
        Get
            Return mn_operace
        End Get
        Set(ByVal value As Integer)
            mn_operace = value
        End Set
    End Property

    Public ReadOnly Property Priorita() As Integer
        Get
            ' Multiplication and division get 1 and every other code gets 0, so the caller can
            ' evaluate them first.
            If mn_operace = coKrat Or mn_operace = coDeleno Then Return 1
            Return 0
        End Get
    End Property

    Public Property PocetDesMist() As Integer
        Get
            Return mn_pocetDesMist
        End Get
        Set(ByVal value As Integer)
            mn_pocetDesMist = value
        End Set
    End Property

    Public Sub ZmenZnamenko()
        mn_cislo = -mn_cislo
    End Sub
End Class
