' Draws a strip of tabs, each an image-list icon plus a caption, into an off-screen bitmap and
' lets the user pick one by clicking. Three parallel lists hold each tab's caption, image index
' and pixel width. AddTab and RemoveTabAt keep those lists aligned, and a tab's width is measured
' once, when it is added. Changes to the tabs, the selection or the size call Repaint, which
' redraws the whole bitmap and copies it to the screen, while the Paint handler only copies the
' cached bitmap. SelectedIndexChanged and TabsWidthChanged tell the host what changed.
Imports System.Drawing
Imports System.Windows.Forms

Public Class TabsToolbar
Inherits System.Windows.Forms.UserControl

    Public Sub New()
        InitializeComponent()
        ' The defaults below are read from Font, BackColor and ForeColor after this call, so both
        ' the normal and selected styles start identical until the host sets them apart.
        TeldalinLNG.Skinovani.AplikujSkin(Me, "")

        'nastaveni
        mo_fontSelected = Font
        mo_fontNormal = Font

        mo_backGroundColor = BackColor
        mo_backColorSelected = BackColor
        mo_fontColorSelected = ForeColor
        mo_lineColorSelected = ForeColor

        mo_backColorNormal = BackColor
        mo_fontColorNormal = ForeColor
        mo_lineColorNormal = ForeColor
    End Sub

    ''' <summary>
    ''' A fn_index of -1 appends the tab; any other value inserts it before that position and shifts
    ''' later tabs up by one. The selected index is not shifted, so the highlight keeps its number
    ''' and may land on a different tab.
    ''' </summary>
    Public Sub AddTab(ByVal fn_imageIndex As Int32, ByVal fc_name As String, Optional ByVal fn_index As Int32 = -1)
        If fn_index = -1 Then '== optional parameters
            '--- pridani zalozky
            mo_names.Add(fc_name)
            mo_images.Add(fn_imageIndex)
        Else
            '--- vlozeni zalozky
            mo_names.Insert(fn_index, fc_name)
            mo_images.Insert(fn_index, fn_imageIndex)
        End If

        '--- pocita velikost
        Dim lo_graph As System.Drawing.Graphics = Me.CreateGraphics
        Dim ln_textWidth As Int32
        ' Both fonts are measured and the wider result kept, so a tab does not change size when it
        ' switches between normal and selected style.
        Dim lo_size1 As System.Drawing.SizeF = lo_graph.MeasureString(fc_name, mo_fontNormal)
        Dim lo_size2 As System.Drawing.SizeF = lo_graph.MeasureString(fc_name, mo_fontSelected)

        lo_graph.Dispose()
        ln_textWidth = System.Math.Max(Convert.ToInt32(lo_size1.Width), Convert.ToInt32(lo_size2.Width))
        ' mn_textHeight keeps the tallest caption measured so far and never drops when tabs are
        ' removed; Repaint uses it to centre captions vertically.
        mn_textHeight = System.Math.Max(mn_textHeight, System.Math.Max(Convert.ToInt32(lo_size1.Height), Convert.ToInt32(lo_size2.Height)))

        ' Width is left border + icon + gap + text + right border; with the defaults and a
        ' 50-pixel caption that is 4 + 16 + 4 + 50 + 4 = 78.
        If fn_index = -1 Then '== optional parameters
            '--- pridani zalozky
            mo_widths.Add(mn_leftBorder + mn_imageWidth + mn_textSpace + ln_textWidth + mn_rightBorder)
        Else
            '--- vlozeni zalozky
            mo_widths.Insert(fn_index, mn_leftBorder + mn_imageWidth + mn_textSpace + ln_textWidth + mn_rightBorder)
        End If

        Repaint()
        RaiseEvent TabsWidthChanged()
    End Sub

    ''' <summary>
    ''' The selected index is left unchanged, so removing the selected last tab leaves it past the
    ''' end; Repaint then draws no selected tab until SelectedIndex is set again.
    ''' </summary>
    Public Sub RemoveTabAt(ByVal fn_index As Int32)
        mo_names.RemoveAt(fn_index)
        mo_images.RemoveAt(fn_index)
        mo_widths.RemoveAt(fn_index)
        Repaint()
        RaiseEvent TabsWidthChanged()
    End Sub

    ''' <summary>
    ''' Both outer paddings plus every tab width, e.g. 8 + 8 + 78 + 60 = 154 for two tabs, or 16
    ''' with no tabs.
    ''' </summary>
    Public Function TabsWidth() As Int32
        Dim ln_sum As Int32
        ln_sum = mn_leftPadding + mn_rightPadding
        For Each ln_width As Int32 In mo_widths
            ln_sum += ln_width
        Next
        Return ln_sum
    End Function

    Public Property SelectedIndex() As Int32
        Get
            Return mn_selectedIndex
        End Get
        Set(ByVal lo_value As Int32)
            ' Out-of-range values are clamped rather than rejected: with three tabs, -1 becomes 0
            ' and 5 becomes 2, and with no tabs any value becomes 0. Repaint and the event follow
            ' only when the clamped value differs from the current one.
            Dim ln_index As Int32
            If mo_names.Count = 0 Then
                ln_index = 0
            ElseIf lo_value < 0 Then
                ln_index = 0
            ElseIf lo_value >= mo_names.Count Then
                ln_index = mo_names.Count - 1
            Else
                ln_index = lo_value
            End If
            If mn_selectedIndex <> ln_index Then
                mn_selectedIndex = ln_index
                Repaint()
                RaiseEvent SelectedIndexChanged()
            End If
        End Set
    End Property

    Private mo_ImageList As System.Windows.Forms.ImageList = Nothing
    Public Event SelectedIndexChanged()
    Public Event TabsWidthChanged()

    ''' <summary>
    ''' Tab positions in TabsWidth, the click test and Repaint all start after this left margin.
    ''' </summary>
    Private mn_leftPadding As Int32 = 8
    Private mn_rightPadding As Int32 = 8
    ''' <summary>
    ''' These four values add up to each tab's width in AddTab, and Repaint reuses them to place the
    ''' icon and the caption inside the tab.
    ''' </summary>
    Private mn_leftBorder As Int32 = 4
    Private mn_imageWidth As Int32 = 16
    Private mn_textSpace As Int32 = 4
    Private mn_rightBorder As Int32 = 4
    ''' <summary>
    ''' Starts at 1 and is raised by AddTab to the tallest caption.
    ''' </summary>
    Private mn_textHeight As Int32 = 1

    #Region "cesta"
    '--- tak preguntuju na obrazky
    Public Property ImageList() As ImageList
        Get
            Return mo_ImageList
        End Get
        Set(ByVal lo_value As ImageList)
            mo_ImageList = lo_value
            ' Only tabs added after this use the new icon width; existing tabs keep the width
            ' computed when they were added.
            mn_imageWidth = mo_ImageList.ImageSize.Width
        End Set
    End Property

    '--- pismo
    Private mo_fontSelected As System.Drawing.Font
    Private mo_fontNormal As System.Drawing.Font

    ''' <summary>
    ''' The font setters neither re-measure nor repaint; a new font shows at the next Repaint,
    ''' inside the widths measured earlier.
    ''' </summary>
    Public Property FontSelected() As System.Drawing.Font
        Get
            Return mo_fontSelected
        End Get
        Set(ByVal lo_value As System.Drawing.Font)
            mo_fontSelected = lo_value
        End Set
    End Property
    Public Property FontNormal() As System.Drawing.Font
        Get
            Return mo_fontNormal
        End Get
        Set(ByVal lo_value As System.Drawing.Font)
            mo_fontNormal = lo_value
        End Set
    End Property

    '--- pozadi
    Private mo_backGroundColor As System.Drawing.Color
    Private mo_backColorSelected As System.Drawing.Color
    Private mo_fontColorSelected As System.Drawing.Color
    Private mo_lineColorSelected As System.Drawing.Color
    Private mo_backColorNormal As System.Drawing.Color
    Private mo_fontColorNormal As System.Drawing.Color
    Private mo_lineColorNormal As System.Drawing.Color

    ''' <summary>
    ''' The colour setters only store the value; it takes effect at the next Repaint, which a tab
    ''' change, selection change or resize triggers.
    ''' </summary>
    Public Property BackGroundColor() As System.Drawing.Color
        Get
            Return mo_backGroundColor
        End Get
        Set(ByVal lo_value As System.Drawing.Color)
            mo_backGroundColor = lo_value
        End Set
    End Property
    Public Property BackColorSelected() As System.Drawing.Color
        Get
            Return mo_backColorSelected
        End Get
        Set(ByVal lo_value As System.Drawing.Color)
            mo_backColorSelected = lo_value
        End Set
    End Property
    Public Property FontColorSelected() As System.Drawing.Color
        Get
            Return mo_fontColorSelected
        End Get
        Set(ByVal lo_value As System.Drawing.Color)
            mo_fontColorSelected = lo_value
        End Set
    End Property
    Public Property LineColorSelected() As System.Drawing.Color
        Get
            Return mo_lineColorSelected
        End Get
        Set(ByVal lo_value As System.Drawing.Color)
            mo_lineColorSelected = lo_value
        End Set
    End Property
    Public Property BackColorNormal() As System.Drawing.Color
        Get
            Return mo_backColorNormal
        End Get
        Set(ByVal lo_value As System.Drawing.Color)
            mo_backColorNormal = lo_value
        End Set
    End Property
    Public Property FontColorNormal() As System.Drawing.Color
        Get
            Return mo_fontColorNormal
        End Get
        Set(ByVal lo_value As System.Drawing.Color)
            mo_fontColorNormal = lo_value
        End Set
    End Property
    Public Property LineColorNormal() As System.Drawing.Color
        Get
            Return mo_lineColorNormal
        End Get
        Set(ByVal lo_value As System.Drawing.Color)
            mo_lineColorNormal = lo_value
        End Set
    End Property
    #End Region

    #Region "data"
    ''' <summary>
    ''' Index i in each list describes the same tab, so every change must touch all three.
    ''' </summary>
    Private mo_names As New List(Of String)
    Private mo_images As New List(Of Int32)
    Private mo_widths As New List(Of Int32)
    '---
    Private mn_selectedIndex As Int32 = 0
    '---
    Dim mo_bitmap As System.Drawing.Bitmap = Nothing

    #End Region

    #Region "udalosti"
    Private Sub TabsToolbar_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        ' Only the cached bitmap is copied here; until a Repaint with a non-zero size has run,
        ' nothing is drawn.
        If mo_bitmap IsNot Nothing Then
            e.Graphics.DrawImage(mo_bitmap, 0, 0)
        End If
    End Sub

    Private Sub TabsToolbar_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Repaint()
    End Sub

    Private Sub TabsToolbar_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseClick
        ' Same vertical layout as Repaint: with Height 30 and 16-pixel icons the icon top is 15 -
        ' 8 = 7 and the tab top 5, so clicks above y = 5 are ignored.
        Dim ln_imageTop As Int32 = Height \ 2
        If mo_ImageList IsNot Nothing Then
            ln_imageTop -= mo_ImageList.ImageSize.Height \ 2
        End If
        Dim ln_tabTop As Int32 = ln_imageTop - 2
        If e.Y < ln_tabTop Then
            Exit Sub
        End If

        Dim ln_pos As Int32 = mn_leftPadding

        ' The selected tab is skipped as a target, but its width still advances the position. The
        ' bounds are strict, so a click exactly on a tab edge selects nothing.
        For ln_index As Int32 = 0 To mo_names.Count - 1
            If ln_index <> mn_selectedIndex Then
                If ln_pos < e.X AndAlso e.X < ln_pos + mo_widths(ln_index) Then
                    SelectedIndex = ln_index
                    Exit Sub
                End If
            End If
            ln_pos += mo_widths(ln_index)
        Next
    End Sub
    #End Region

    Private Sub Repaint()
        ' The bitmap is rebuilt only when the control size changes. A zero width or height would
        ' make the Bitmap constructor throw, and there is nothing to draw.
        If Width = 0 OrElse Height = 0 Then Exit Sub
        Dim lb_init As Boolean = mo_bitmap Is Nothing OrElse _
            mo_bitmap.Width <> Width OrElse mo_bitmap.Height <> Height
        If lb_init Then
            If mo_bitmap IsNot Nothing Then mo_bitmap.Dispose()
            mo_bitmap = New System.Drawing.Bitmap(Width, Height, Imaging.PixelFormat.Format24bppRgb)
        End If

        Dim lo_graphics As System.Drawing.Graphics = System.Drawing.Graphics.FromImage(mo_bitmap)


        '--- pozadi
        lo_graphics.FillRectangle(New System.Drawing.SolidBrush(mo_backGroundColor), _
            0, 0, mo_bitmap.Width, mo_bitmap.Height)

        '--- objekty
        Dim lo_backgroundBrush As New System.Drawing.SolidBrush(mo_backColorNormal)
        Dim lo_linePen As New System.Drawing.Pen(mo_lineColorNormal, 1)
        Dim ln_imageTop As Int32 = Height \ 2
        If mo_ImageList IsNot Nothing Then
            ln_imageTop -= mo_ImageList.ImageSize.Height \ 2
        End If
        ' With Height 30 and a text height of 13 the caption top is 15 - 6 = 9.
        Dim ln_textTop As Int32 = Height \ 2 - mn_textHeight \ 2
        Dim ln_tabTop As Int32 = ln_imageTop - 2
        Dim ln_startPos As Int32 = 0
        Dim ln_pos As Int32 = mn_leftPadding
        For ln_index As Int32 = 0 To mo_names.Count - 1
            ' Unselected tabs have their top edge at ln_tabTop and their icon and caption shifted
            ' 2 pixels down. The selected tab is only located here and is drawn after the loop, so
            ' it paints over the edges of its neighbours.
            If ln_index <> mn_selectedIndex Then
                '--- pod pismo
                lo_graphics.FillRectangle(lo_backgroundBrush, _
                    ln_pos + 1, ln_tabTop + 1, _
                    mo_widths(ln_index) - 2, Height - ln_tabTop)
                '--- okraj
                lo_graphics.DrawLine(lo_linePen, ln_pos, ln_tabTop + 1, ln_pos, Height)
                lo_graphics.DrawLine(lo_linePen, ln_pos + 1, ln_tabTop, ln_pos + mo_widths(ln_index) - 1, ln_tabTop)
                lo_graphics.DrawLine(lo_linePen, ln_pos + mo_widths(ln_index), ln_tabTop + 1, ln_pos + mo_widths(ln_index), Height)
                '--- obrazek
                If mo_ImageList IsNot Nothing Then
                    mo_ImageList.Draw(lo_graphics, ln_pos + mn_leftBorder, ln_imageTop + 2, mo_images(ln_index))
                End If
                '--- text
                lo_graphics.DrawString(mo_names(ln_index), mo_fontNormal, _
                    New System.Drawing.SolidBrush(mo_fontColorNormal), _
                    ln_pos + mn_leftBorder + mn_imageWidth + mn_textSpace, ln_textTop + 2)
            Else
                ln_startPos = ln_pos
            End If
            ln_pos += mo_widths(ln_index)
        Next

        '--- vybrany
        If mn_selectedIndex >= 0 And mn_selectedIndex < mo_names.Count Then
            lo_backgroundBrush = New System.Drawing.SolidBrush(mo_backColorSelected)
            lo_linePen = New System.Drawing.Pen(mo_lineColorSelected, 1)
            ln_tabTop -= 2
            '--- pod pismo
            lo_graphics.FillRectangle(lo_backgroundBrush, _
                ln_startPos, ln_tabTop, _
                mo_widths(mn_selectedIndex), Height - ln_tabTop)
            '--- okraj
            lo_graphics.DrawLine(lo_linePen, ln_startPos, ln_tabTop, ln_startPos, Height)
            lo_graphics.DrawLine(lo_linePen, ln_startPos, ln_tabTop, ln_startPos + mo_widths(mn_selectedIndex), ln_tabTop)
            lo_graphics.DrawLine(lo_linePen, ln_startPos + mo_widths(mn_selectedIndex), ln_tabTop, ln_startPos + mo_widths(mn_selectedIndex), Height)
            lo_graphics.DrawLine(lo_linePen, 0, Height - 1, ln_startPos, Height - 1)
            lo_graphics.DrawLine(lo_linePen, ln_startPos + mo_widths(mn_selectedIndex), Height - 1, Width, Height - 1)
            '--- obrazek
            If mo_ImageList IsNot Nothing Then
                mo_ImageList.Draw(lo_graphics, ln_startPos + mn_leftBorder, ln_imageTop, mo_images(mn_selectedIndex))
            End If
            '--- text
            lo_graphics.DrawString(mo_names(mn_selectedIndex), mo_fontSelected, _
                New System.Drawing.SolidBrush(mo_fontColorSelected), _
                ln_startPos + mn_leftBorder + mn_imageWidth + mn_textSpace, ln_textTop)
        End If

        lo_graphics.Dispose()
        'vykresleni se suplovalo z formu
        Dim lo_graph As System.Drawing.Graphics = Me.CreateGraphics()
        lo_graph.DrawImage(mo_bitmap, 0, 0)
        ' Disposing flushes it; under Mono nothing shows before that.
        lo_graph.Dispose()
    End Sub
End Class
