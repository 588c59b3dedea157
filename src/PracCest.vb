' Shared helpers: a registry setting read once per run, a per-key cache of image-list contents
' with a way to restore it, a fallback that fills a failed image list with red-and-black
' placeholders, text and message-box output for exception chains, and placement of a dialog beside
' a screen point. ImageListNacten fills four dictionaries under the same key, and
' AlternativniNacteniImageListu later copies them back into a list. ChybaNacteniImageListu records
' each failure in DosloKChybeImageListu and in a registry counter.
Imports System.Text
Public Module PracCest
    ''' <summary>
    ''' This module only ever sets it, in ChybaNacteniImageListu, and only to True.
    ''' </summary>
    Public DosloKChybeImageListu As Boolean = False
    ''' <summary>
    ''' ImageListNacten adds the same key to all four dictionaries together, so a key found in this
    ''' one is assumed present in the other three.
    ''' </summary>
    Private NacteneImageListy_Bitmapy As Dictionary(Of String, List(Of Bitmap)) = New Dictionary(Of String, List(Of Bitmap))
    Private NacteneImageListy_TranspColor As Dictionary(Of String, Color) = New Dictionary(Of String, Color)
    Private NacteneImageListy_Velikost As Dictionary(Of String, System.Drawing.Size) = New Dictionary(Of String, System.Drawing.Size)
    Private NacteneImageListy_Barvy As Dictionary(Of String, ColorDepth) = New Dictionary(Of String, ColorDepth)
    '
    ' Zda se mají ignorovat události TELDALINComboBoxu MouseWheel
    '
    Private _IgnorovatTELDALINComboBoxMouseWheel As Integer = -1
    ''' <summary>
    ''' The registry value is read on the first call only, with -1 marking it as not yet read. Only
    ''' a stored 1 gives True, while a missing key or an unreadable value yields the default 0, that
    ''' is False.
    ''' </summary>
    Public Function IgnorovatTELDALINComboBoxMouseWheel() As Boolean
        If _IgnorovatTELDALINComboBoxMouseWheel = -1 Then
            _IgnorovatTELDALINComboBoxMouseWheel = CKonfigurace.NactiUdaj_Int(Nothing, "TeldaLia", "IgnorovatTELDALINComboBoxMouseWheel", 0, "SOFTWARE\TELDALIN software\AUTOPLAN")
        End If
        Return _IgnorovatTELDALINComboBoxMouseWheel = 1
    End Function
    Public Sub ChybaNacteniImageListu(ByVal fo_ImageList As ImageList, Optional ByVal fo_Ex As Exception = Nothing)
        Try
            DosloKChybeImageListu = True
            If fo_Ex IsNot Nothing Then
                If CKonfigurace.NactiUdaj_Bool("ChybaNacteniImageListu.ZobrazitHlaseni", False, "SOFTWARE\TELDALIN software\AUTOPLAN") Then
                    ShowException("ChybaNacteniImageListu:", fo_Ex)
                End If
            End If

            ' Two 16x16 checkerboards of 3-pixel squares, the second with its colors swapped.
            ' Pixel (4,1) gives 4\3 + 1\3 = 1, which is odd, so it is black in the first bitmap
            ' and red in the second.
            Dim ln_WidthSpol As Int32 = 16
            Dim ln_HeightSpol As Int32 = 16
            Dim l_Bitmap1 As Bitmap = New Bitmap(ln_WidthSpol, ln_HeightSpol)
            Dim l_Bitmap2 As Bitmap = New Bitmap(ln_WidthSpol, ln_HeightSpol)
            For lnx As Int32 = 0 To ln_WidthSpol - 1
                For lny As Int32 = 0 To ln_HeightSpol - 1
                    If (lnx \ 3 + lny \ 3) Mod 2 = 1 Then
                        l_Bitmap1.SetPixel(lnx, lny, Color.Black)
                        l_Bitmap2.SetPixel(lnx, lny, Color.Red)
                    Else
                        l_Bitmap1.SetPixel(lnx, lny, Color.Red)
                        l_Bitmap2.SetPixel(lnx, lny, Color.Black)
                    End If
                Next
            Next
            '
            fo_ImageList.ImageStream = Nothing
            fo_ImageList.Images.Clear()
            fo_ImageList.ImageSize = New Size(ln_WidthSpol, ln_HeightSpol)
            Dim ln_ic As Int32
            ' Adds 101 images, indices 0 to 100, in alternating pairs: 0 and 1 use the first
            ' pattern, 2 and 3 the second, and so on.
            For ln_ic = 0 To 100
                If ln_ic Mod 4 = 0 Or ln_ic Mod 4 = 1 Then
                    fo_ImageList.Images.Add(l_Bitmap1)
                Else
                    fo_ImageList.Images.Add(l_Bitmap2)
                End If
            Next ln_ic
            '
            ln_ic = CKonfigurace.NactiUdaj_Int(Nothing, "ChybaNacteniImageListu", "Pocet", 0, "SOFTWARE\TELDALIN software\AUTOPLAN")
            ' Increments the failure counter in the registry. The read falls back to 0 on error,
            ' the write swallows its own errors, and the outer Catch covers the rest.
            ln_ic += 1
            CKonfigurace.UlozUdaj(Nothing, "ChybaNacteniImageListu", "Pocet", ln_ic, "SOFTWARE\TELDALIN software\AUTOPLAN")
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Returns False and leaves the list untouched when nothing is cached under fc_Klic; otherwise
    ''' the list's content is replaced with the cached one.
    ''' </summary>
    Public Function AlternativniNacteniImageListu(ByVal fo_ImageList As ImageList, ByVal fc_Klic As String) As Boolean
        If Not NacteneImageListy_Bitmapy.ContainsKey(fc_Klic) Then
            AlternativniNacteniImageListu = False
            Exit Function
        End If
        AlternativniNacteniImageListu = True
        fo_ImageList.ImageStream = Nothing
        fo_ImageList.Images.Clear()
        ' Size, color depth and transparency are set before any bitmap is added, so the bitmaps go
        ' in under the cached settings.
        fo_ImageList.ImageSize = NacteneImageListy_Velikost(fc_Klic)
        fo_ImageList.ColorDepth = NacteneImageListy_Barvy(fc_Klic)
        fo_ImageList.TransparentColor = NacteneImageListy_TranspColor(fc_Klic)
        Dim l_Bitmap As Bitmap
        For Each l_Bitmap In NacteneImageListy_Bitmapy(fc_Klic)
            fo_ImageList.Images.Add(l_Bitmap)
        Next
    End Function
    ''' <summary>
    ''' Only the first call for a key is cached; later calls with the same key are ignored, even if
    ''' the list has changed since.
    ''' </summary>
    Public Sub ImageListNacten(ByVal fo_ImageList As ImageList, ByVal fc_Klic As String)
        If NacteneImageListy_Bitmapy.ContainsKey(fc_Klic) Then Exit Sub
        Dim l_ListOfBitmapsTmp As List(Of Bitmap) = New List(Of Bitmap)
        For Each l_Bitmap As Bitmap In fo_ImageList.Images
            l_ListOfBitmapsTmp.Add(l_Bitmap)
        Next
        NacteneImageListy_Bitmapy.Add(fc_Klic, l_ListOfBitmapsTmp)
        NacteneImageListy_TranspColor.Add(fc_Klic, fo_ImageList.TransparentColor)
        NacteneImageListy_Velikost.Add(fc_Klic, fo_ImageList.ImageSize)
        NacteneImageListy_Barvy.Add(fc_Klic, fo_ImageList.ColorDepth)
    End Sub
    Sub ShowException(ByVal fc_app As String, ByVal e As Exception)
        MessageBox.Show(fc_app + vbCrLf + ExceptionToText(e), TeldalinLNG.Lang.Text(5267, "AutoPlan"), MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Sub
    Public Function ExceptionToText(ByVal fo_Ex As Exception) As String
        If fo_Ex Is Nothing Then Return ""
        Dim LOsb As StringBuilder = New StringBuilder()
        Dim LCRadka As String = ""
        Try
            ' Walks the inner-exception chain. Each level adds a "==>Type: message" line and its
            ' stack trace, indented 3 spaces more than the level before, with every trace line
            ' indented too. A missing stack trace fails only the inner Try and is skipped.
            While fo_Ex Is Nothing = False
                LOsb.AppendLine(LCRadka + "==>" + fo_Ex.GetType.ToString + ": " + fo_Ex.Message)
                Try
                    LOsb.AppendLine(LCRadka + fo_Ex.StackTrace.Replace(Environment.NewLine, Environment.NewLine + LCRadka))
                Catch
                End Try
                LCRadka += "   "
                fo_Ex = fo_Ex.InnerException
            End While
        Catch
        End Try
        Dim LCTmp As String = LOsb.ToString
        ' Removes the final line break left by the last AppendLine.
        Return LCTmp.Substring(0, LCTmp.Length - Environment.NewLine.Length)
    End Function
    ''' <summary>
    ''' Selects which corner of the dialog UmistitDialog places on the given point.
    ''' </summary>
    Public Enum eUmistitDialogRezim
        LevyHorniRoh = 0
        PravyHorniRoh = 1
        LevyDolniRoh = 2
    End Enum
    ''' <summary>Umístí dialog tak, aby jeho zvolený roh ležel v bodě fo_Roh a dialog zůstal v pracovní oblasti obrazovky.
    '''     Vrací True, pokud bylo nutné dialog kvůli okraji obrazovky zmenšit.</summary>
    Public Function UmistitDialog(ByVal fo_Dlg As Form, ByVal fn_Rezim As eUmistitDialogRezim, ByVal fo_Roh As Point, Optional ByVal fn_PreferovanaSirka As Integer = 0, Optional fn_PreferovanaVyska As Integer = 0, _
                                  Optional ByVal fl_PovolenoZmensitSirku As Boolean = True, Optional fl_PovolenoZmensitVysku As Boolean = True) As Boolean
        Dim ll_ZmenaObrazovkovyZasah = False
        '
        Dim l_Screen As Screen
        Dim ln_MocDleva As Integer
        Dim ln_MocZprava As Integer
        Dim ln_MocOdhora As Integer
        Dim ln_MocOdSpoda As Integer
        '
        If fn_PreferovanaSirka > 0 Then fo_Dlg.Width = fn_PreferovanaSirka
        If fn_PreferovanaVyska > 0 Then fo_Dlg.Height = fn_PreferovanaVyska
        '
        l_Screen = Screen.FromPoint(fo_Roh)
        '
        Select Case fn_Rezim
            Case eUmistitDialogRezim.LevyHorniRoh, eUmistitDialogRezim.LevyDolniRoh
                ' Left-anchored modes measure the room from X to the work area's right edge. With
                ' a work area 0 to 1920, X = 1700 and a width of 400, the room is 220. Shrinking
                ' gives Left 1700 and Width 220; otherwise Left becomes 1520 so the right edges
                ' meet.
                ln_MocZprava = l_Screen.WorkingArea.X + l_Screen.WorkingArea.Width - fo_Roh.X
                If ln_MocZprava < fo_Dlg.Width Then
                    If fl_PovolenoZmensitSirku Then
                        fo_Dlg.Left = fo_Roh.X
                        fo_Dlg.Width = ln_MocZprava
                        ll_ZmenaObrazovkovyZasah = True
                    Else
                        fo_Dlg.Left = l_Screen.WorkingArea.X + l_Screen.WorkingArea.Width - fo_Dlg.Width
                    End If
                Else
                    fo_Dlg.Left = fo_Roh.X
                End If
                '
            Case eUmistitDialogRezim.PravyHorniRoh
                ' The +1 counts the corner pixel itself, so the dialog's last column lands on X.
                ' With X = 300 on a work area starting at 0, the room is 301, and a 500-wide
                ' dialog is either shrunk to Left 0 and Width 301 or just moved to the left edge.
                ln_MocDleva = fo_Roh.X - l_Screen.WorkingArea.X + 1
                If ln_MocDleva < fo_Dlg.Width Then
                    If fl_PovolenoZmensitSirku Then
                        fo_Dlg.Left = l_Screen.WorkingArea.X
                        fo_Dlg.Width = ln_MocDleva
                        ll_ZmenaObrazovkovyZasah = True
                    Else
                        fo_Dlg.Left = l_Screen.WorkingArea.X
                    End If
                Else
                    fo_Dlg.Left = fo_Roh.X - fo_Dlg.Width + 1
                End If
                '
            Case Else
                ' Reached only with a value outside the enum, because the two Select statements
                ' together cover all three modes.
                Throw New NotImplementedException()
        End Select
        '
        Select Case fn_Rezim
            Case eUmistitDialogRezim.LevyHorniRoh, eUmistitDialogRezim.PravyHorniRoh
                ' Top-corner modes measure the room below the point and fit the height the same
                ' way as the left-anchored width above.
                ln_MocOdSpoda = l_Screen.WorkingArea.Y + l_Screen.WorkingArea.Height - fo_Roh.Y
                If ln_MocOdSpoda < fo_Dlg.Height Then
                    If fl_PovolenoZmensitVysku Then
                        fo_Dlg.Top = fo_Roh.Y
                        fo_Dlg.Height = ln_MocOdSpoda
                        ll_ZmenaObrazovkovyZasah = True
                    Else
                        fo_Dlg.Top = l_Screen.WorkingArea.Y + l_Screen.WorkingArea.Height - fo_Dlg.Height
                    End If
                Else
                    fo_Dlg.Top = fo_Roh.Y
                End If
                '
            Case eUmistitDialogRezim.LevyDolniRoh
                ' The bottom-left mode mirrors the right-anchored case vertically, so the dialog's
                ' last row lands on Y.
                ln_MocOdhora = fo_Roh.Y - l_Screen.WorkingArea.Y + 1
                If ln_MocOdhora < fo_Dlg.Height Then
                    If fl_PovolenoZmensitVysku Then
                        fo_Dlg.Top = l_Screen.WorkingArea.Y
                        fo_Dlg.Height = ln_MocOdhora
                        ll_ZmenaObrazovkovyZasah = True
                    Else
                        fo_Dlg.Top = l_Screen.WorkingArea.Y
                    End If
                Else
                    fo_Dlg.Top = fo_Roh.Y - fo_Dlg.Height + 1
                End If
                '
            Case Else
                Throw New NotImplementedException()
        End Select
        '
        Return ll_ZmenaObrazovkovyZasah
    End Function
End Module
