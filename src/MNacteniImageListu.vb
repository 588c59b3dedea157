' Fills an image list with 101 generated 16x16 red-black checkerboards, two of one pattern then
' two of its inverse, and silently ignores any exception.
Imports System.Windows.Forms
Imports System.Drawing

Public Module MNacteniImageListu

    Public Sub ChybaNacteniImageListu(ByVal fo_ImageList As ImageList)
        Try
            Dim bmpPrvni, bmpDruhy As Bitmap
            Const cis_cx As Integer = 16
            Const cis_cy As Integer = 16

            Dim i, j As Integer

            bmpPrvni = New Bitmap(cis_cx, cis_cy)
            bmpDruhy = New Bitmap(cis_cx, cis_cy)
            For i = 0 To cis_cx - 1
                For j = 0 To cis_cy - 1
                    ' Cells are 3x3 pixels; at (4,1) the sum is 1+0=1, odd, so that pixel is black
                    ' in the first bitmap and red in the second.
                    If (i \ 3 + j \ 3) Mod 2 = 1 Then
                        bmpPrvni.SetPixel(i, j, Color.Black)
                        bmpDruhy.SetPixel(i, j, Color.Red)
                    Else
                        bmpPrvni.SetPixel(i, j, Color.Red)
                        bmpDruhy.SetPixel(i, j, Color.Black)
                    End If
                Next j
            Next i

            ' Old images are discarded before the size is set, so each added image is stored at
            ' 16x16.
            fo_ImageList.ImageStream = Nothing
            fo_ImageList.Images.Clear()
            fo_ImageList.ImageSize = New Size(cis_cx, cis_cy)

            ' Runs 101 times (0 to 100); remainders 0 and 1 pick the first pattern.
            For i = 0 To 100
                If i Mod 4 = 0 Or i Mod 4 = 1 Then
                    fo_ImageList.Images.Add(bmpPrvni)
                Else
                    fo_ImageList.Images.Add(bmpDruhy)
                End If
            Next i
        Catch
        End Try
    End Sub
End Module
