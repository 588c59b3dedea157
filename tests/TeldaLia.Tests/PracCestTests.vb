''' <summary>
''' Checks PracCest's dialog placement, exception text and image-list helpers, and the Friend
''' settings class CKonfigurace, which is reached by reflection through the Konfigurace type. The
''' image-list and settings tests write real registry values under Klic and under a separate test
''' path. Values left by earlier runs stay there, so the failure counter is checked for growth by
''' one rather than for a fixed number.
''' </summary>
Public Class PracCestTests
    ''' <summary>
    ''' Registry path that holds the image-list failure counter; the settings test uses its own path
    ''' so its values stay apart from this one.
    ''' </summary>
    Private Const Klic As String = "SOFTWARE\TELDALIN software\AUTOPLAN"
    ''' <summary>The Friend class CKonfigurace that keeps the settings in the registry.</summary>
    Private Shared ReadOnly Konfigurace As Type = GetType(PracCest).Assembly.GetType("TeldaLia.CKonfigurace")

    <Fact>
    Public Sub J28_UmistitDialogPlacesCornersAndShrinksAtScreenEdge()
        NaVlakne(
            Sub()
                Dim oblast As Rectangle = Screen.PrimaryScreen.WorkingArea
                Using dialog As New Form With {.StartPosition = FormStartPosition.Manual, .Width = 200, .Height = 150}
                    Dim bod As New Point(oblast.X + 300, oblast.Y + 100)
                    ' Each corner mode puts that corner of the dialog on the point and returns
                    ' False while the size is kept; for width 200 the right top corner gives a
                    ' left edge of bod.X - 199, so the last pixel column lies on the point.
                    Assert.False(PracCest.UmistitDialog(dialog, PracCest.eUmistitDialogRezim.PravyHorniRoh, bod))
                    Assert.Equal(New Point(bod.X - 199, bod.Y), dialog.Location)
                    Assert.False(PracCest.UmistitDialog(dialog, PracCest.eUmistitDialogRezim.LevyHorniRoh, bod))
                    Assert.Equal(bod, dialog.Location)
                    Assert.False(PracCest.UmistitDialog(dialog, PracCest.eUmistitDialogRezim.LevyDolniRoh, New Point(bod.X, bod.Y + 200)))
                    ' The bottom corner at bod.Y + 200 with height 150 gives a top of bod.Y + 200
                    ' - 149 = bod.Y + 51.
                    Assert.Equal(New Point(bod.X, bod.Y + 51), dialog.Location)
                    ' Near the bottom right corner: shrunk when allowed, else pushed back inside.
                    Dim roh As New Point(oblast.Right - 150, oblast.Bottom - 120)
                    ' Only 150 by 120 pixels remain right of and below roh, so 200 by 150 does not
                    ' fit; with shrinking allowed the corner stays put, the size becomes 150 by
                    ' 120 and the call returns True.
                    Assert.True(PracCest.UmistitDialog(dialog, PracCest.eUmistitDialogRezim.LevyHorniRoh, roh, 200, 150))
                    Assert.Equal(New Rectangle(roh.X, roh.Y, 150, 120), dialog.Bounds)
                    ' With both flags False the size stays and the dialog moves back until its far
                    ' edges meet the working area.
                    Assert.False(PracCest.UmistitDialog(dialog, PracCest.eUmistitDialogRezim.LevyHorniRoh, roh, 200, 150, False, False))
                    Assert.Equal(New Rectangle(oblast.Right - 200, oblast.Bottom - 150, 200, 150), dialog.Bounds)
                    Assert.Throws(Of NotImplementedException)(Function() PracCest.UmistitDialog(dialog, CType(5, PracCest.eUmistitDialogRezim), roh))
                End Using
            End Sub)
    End Sub

    <Fact>
    Public Sub ExceptionToTextIndentsInnerExceptions()
        NaVlakne(
            Sub()
                Dim chyba As New InvalidOperationException("venku", New ArgumentException("uvnitř"))
                ' Each level becomes a line of ==> and the full type name, and every inner level
                ' is indented by three more spaces.
                Dim text As String = PracCest.ExceptionToText(chyba)
                Dim radky As String() = text.Split({Environment.NewLine}, StringSplitOptions.None)
                Assert.Equal("==>System.InvalidOperationException: venku", radky(0))
                Assert.Contains("   ==>System.ArgumentException: uvnitř", radky)
                ' No newline follows the innermost message, and Nothing gives an empty string.
                Assert.EndsWith("uvnitř", text)
                Assert.Equal("", PracCest.ExceptionToText(Nothing))
            End Sub)
    End Sub

    <Fact>
    Public Sub ImageListCacheAndPlaceholders()
        NaVlakne(
            Sub()
                Dim puvodni As New ImageList With {.ImageSize = New Size(8, 8), .TransparentColor = Color.Magenta}
                puvodni.Images.Add(New Bitmap(8, 8))
                puvodni.Images.Add(New Bitmap(8, 8))
                Assert.False(PracCest.AlternativniNacteniImageListu(New ImageList, "test@ImageListCache"))
                PracCest.ImageListNacten(puvodni, "test@ImageListCache")
                Dim kopie As New ImageList
                ' Once ImageListNacten has stored the list under the key, a fresh ImageList
                ' receives its images, image size and transparent color.
                Assert.True(PracCest.AlternativniNacteniImageListu(kopie, "test@ImageListCache"))
                Assert.Equal(2, kopie.Images.Count)
                Assert.Equal(New Size(8, 8), kopie.ImageSize)
                Assert.Equal(Color.Magenta, kopie.TransparentColor)

                Dim pocet As Integer = Zavolej(Konfigurace, "NactiUdaj_Int", Nothing, "ChybaNacteniImageListu", "Pocet", 0, Klic)
                Dim nahradni As New ImageList
                ' A failed load fills the list with 101 generated 16 by 16 images, sets
                ' DosloKChybeImageListu and adds one to the counter.
                PracCest.ChybaNacteniImageListu(nahradni)
                Assert.True(PracCest.DosloKChybeImageListu)
                Assert.Equal(101, nahradni.Images.Count)
                Assert.Equal(New Size(16, 16), nahradni.ImageSize)
                Dim prvni As Bitmap = nahradni.Images(0), treti As Bitmap = nahradni.Images(2)
                Assert.Equal(Color.Red.ToArgb(), prvni.GetPixel(0, 0).ToArgb())
                Assert.Equal(Color.Black.ToArgb(), prvni.GetPixel(4, 1).ToArgb())
                Assert.Equal(Color.Black.ToArgb(), treti.GetPixel(0, 0).ToArgb())
                Assert.Equal(pocet + 1, Zavolej(Konfigurace, "NactiUdaj_Int", Nothing, "ChybaNacteniImageListu", "Pocet", 0, Klic))
            End Sub)
    End Sub

    <Fact>
    Public Sub RegistrySettingsReadBackWithDefaults()
        NaVlakne(
            Sub()
                Const Cesta As String = "SOFTWARE\TELDALIN software\TeldaLiaTests"
                Zavolej(Konfigurace, "UlozUdaj", Nothing, "Skupina", "Cislo", 42, Cesta)
                Zavolej(Konfigurace, "UlozUdaj", Nothing, "Skupina", "Text", "neni cislo", Cesta)
                Zavolej(Konfigurace, "UlozUdaj", Nothing, "", "Zapnuto", True, Cesta)
                Assert.Equal(42, Zavolej(Konfigurace, "NactiUdaj_Int", Nothing, "Skupina", "Cislo", 0, Cesta))
                ' Text that is not a number falls back to the default, and so does a missing name
                ' or a missing key.
                Assert.Equal(-1, Zavolej(Konfigurace, "NactiUdaj_Int", Nothing, "Skupina", "Text", -1, Cesta))
                Assert.Equal(7, Zavolej(Konfigurace, "NactiUdaj_Int", Nothing, "Skupina", "Chybi", 7, Cesta))
                Assert.Equal(7, Zavolej(Konfigurace, "NactiUdaj_Int", Nothing, "Skupina", "Cislo", 7, Cesta & "\Chybi"))
                ' NactiUdaj_Bool takes a single name, and the value saved with an empty group is
                ' found as .Zapnuto; a missing name returns the default.
                Assert.True(Zavolej(Konfigurace, "NactiUdaj_Bool", ".Zapnuto", False, Cesta))
                Assert.True(Zavolej(Konfigurace, "NactiUdaj_Bool", "Chybi", True, Cesta))
            End Sub)
    End Sub
End Class
