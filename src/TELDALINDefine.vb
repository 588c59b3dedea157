' Shared display strings looked up through Lang.Text with Czech fallback texts, plus the local
' time zone's offset from UTC in hours.
Imports TeldalinLNG
Public Module TELDALINDefine
    Public TrasaAZpet As String = TeldalinLNG.Lang.Text(2985, "a zpět")
    Public MojePasmo As String = TeldalinLNG.Lang.Text(12291, "SEČ")
    Public MojePasmoLetni As String = TeldalinLNG.Lang.Text(12428, "SELČ")
    Public MojePasmoUTC As Double = 1
    Public LetniCas As String = TeldalinLNG.Lang.Text(12423, "letní čas")
    Public ZimniCas As String = TeldalinLNG.Lang.Text(12429, "zimní čas")
End Module
