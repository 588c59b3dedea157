' Stand-in for the maker's TeldalinLNG library: skins are XML files in the folder Skiny beside the
' running program, each mapping system colour names to other colours; the built-in default skin
' changes nothing.
Imports System.IO
Imports System.Xml
Imports Microsoft.Win32

Public Module Skinovani
    ' The same HKCU key under which the TeldaLia library keeps its settings.
    Private Const KlicRegistru As String = "SOFTWARE\TELDALIN software\AUTOPLAN"
    Private Const UdajSkinu As String = "TeldalinLNG.Skin"

    Public Class CSkin
        Public Property Nazev As String
        ''' <summary>The skin's XML file; "" for the built-in default skin.</summary>
        Public Property Cesta As String
        Friend ReadOnly Barvy As New Dictionary(Of String, Color)

        ''' <summary>The preview stored beside the skin's XML file as name + key + ".png", scaled
        ''' when a size is given; Nothing when there is none.</summary>
        Public Function Nahled(ByVal klic As String, Optional ByVal sirka As Integer = -1, Optional ByVal vyska As Integer = -1) As Image
            If Cesta = "" Then Return Nothing
            Dim soubor As String = Path.ChangeExtension(Cesta, Nothing) & klic & ".png"
            If Not File.Exists(soubor) Then Return Nothing
            Using nacteny As New Bitmap(soubor)
                If sirka <= 0 AndAlso vyska <= 0 Then Return New Bitmap(nacteny)
                If sirka <= 0 Then sirka = nacteny.Width * vyska \ nacteny.Height
                If vyska <= 0 Then vyska = nacteny.Height * sirka \ nacteny.Width
                Return New Bitmap(nacteny, sirka, vyska)
            End Using
        End Function

        Public Sub XmlDoSchranky()
            Clipboard.SetText(If(Cesta = "", "<Skin Nazev=""" & Nazev & """ />", File.ReadAllText(Cesta)))
        End Sub
    End Class

    Private _SlovnikVsechSkinu As Dictionary(Of String, CSkin)
    Private _AktualniSkin As CSkin
    Private ReadOnly Pera As New Dictionary(Of Color, Pen)
    Private ReadOnly Stetce As New Dictionary(Of Color, Brush)

    ''' <summary>All skins keyed by Cesta: the default one, then one per XML file in Skiny.</summary>
    Public ReadOnly Property SlovnikVsechSkinu As Dictionary(Of String, CSkin)
        Get
            If _SlovnikVsechSkinu Is Nothing Then
                _SlovnikVsechSkinu = New Dictionary(Of String, CSkin)
                _SlovnikVsechSkinu.Add("", New CSkin With {.Nazev = Lang.Text(0, "Výchozí"), .Cesta = ""})
                Dim slozka As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Skiny")
                If Directory.Exists(slozka) Then
                    For Each soubor As String In Directory.GetFiles(slozka, "*.xml")
                        Dim xml As New XmlDocument
                        xml.Load(soubor)
                        Dim skin As New CSkin With {.Nazev = xml.DocumentElement.GetAttribute("Nazev"), .Cesta = soubor}
                        For Each barva As XmlElement In xml.DocumentElement.SelectNodes("Barva")
                            skin.Barvy(barva.GetAttribute("Nazev")) = ColorTranslator.FromHtml(barva.GetAttribute("Hodnota"))
                        Next
                        _SlovnikVsechSkinu.Add(soubor, skin)
                    Next
                End If
            End If
            Return _SlovnikVsechSkinu
        End Get
    End Property

    ''' <summary>The skin saved for this start by NastavSkinProPriste or NastavSkin, else the
    ''' default.</summary>
    Public ReadOnly Property AktualniSkin As CSkin
        Get
            If _AktualniSkin Is Nothing Then
                Using klic As RegistryKey = Registry.CurrentUser.OpenSubKey(KlicRegistru)
                    _AktualniSkin = Skin(If(klic Is Nothing, "", CStr(klic.GetValue(UdajSkinu, ""))))
                End Using
            End If
            Return _AktualniSkin
        End Get
    End Property

    ''' <summary>The skin with that Cesta; the default one for an unknown path.</summary>
    Public Function Skin(ByVal cesta As String) As CSkin
        Dim nalezeny As CSkin = Nothing
        If SlovnikVsechSkinu.TryGetValue(cesta, nalezeny) Then Return nalezeny
        Return SlovnikVsechSkinu("")
    End Function

    ''' <summary>Saves the skin for the next start; the current one stays.</summary>
    Public Sub NastavSkinProPriste(ByVal skin As CSkin)
        Using klic As RegistryKey = Registry.CurrentUser.CreateSubKey(KlicRegistru)
            klic.SetValue(UdajSkinu, skin.Cesta)
        End Using
    End Sub

    ''' <summary>Makes the skin current now, applies it to the open forms and saves it, as
    ''' NastavSkinProPriste does, so that the next start keeps it.</summary>
    Public Sub NastavSkin(ByVal skin As CSkin)
        _AktualniSkin = skin
        NastavSkinProPriste(skin)
        For Each formular As Form In Application.OpenForms
            AplikujSkin(formular)
        Next
    End Sub

    ''' <summary>The current skin's colour for a name such as "SystemColors.Window", else that
    ''' system colour. The two flags are not used by the stand-in.</summary>
    Public Function Barva(ByVal nazev As String, Optional ByVal b1 As Boolean = False, Optional ByVal b2 As Boolean = False) As Color
        Dim vysledek As Color
        If AktualniSkin.Barvy.TryGetValue(nazev, vysledek) Then Return vysledek
        Return Color.FromName(nazev.Substring(nazev.IndexOf("."c) + 1))
    End Function

    Public Function Pero(ByVal nazev As String) As Pen
        Dim b As Color = Barva(nazev)
        If Not Pera.ContainsKey(b) Then Pera.Add(b, New Pen(b))
        Return Pera(b)
    End Function

    Public Function Stetec(ByVal nazev As String, Optional ByVal b1 As Boolean = False, Optional ByVal b2 As Boolean = False) As Brush
        Dim b As Color = Barva(nazev, b1, b2)
        If Not Stetce.ContainsKey(b) Then Stetce.Add(b, New SolidBrush(b))
        Return Stetce(b)
    End Function

    ''' <summary>Replaces each system colour of the control and its children that the current skin
    ''' maps to another colour.</summary>
    Public Sub AplikujSkin(ByVal control As Control, Optional ByVal jmeno As String = "")
        Dim nova As Color
        If control.BackColor.IsSystemColor AndAlso AktualniSkin.Barvy.TryGetValue("SystemColors." & control.BackColor.Name, nova) Then control.BackColor = nova
        If control.ForeColor.IsSystemColor AndAlso AktualniSkin.Barvy.TryGetValue("SystemColors." & control.ForeColor.Name, nova) Then control.ForeColor = nova
        For Each dite As Control In control.Controls
            AplikujSkin(dite, jmeno)
        Next
    End Sub
End Module
