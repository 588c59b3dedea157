' Implements a search box control that moves through three states: entering text, searching, and
' browsing results. The host starts a search via Enter or the magnifier image, receives
' StartSearching, reports progress with SetSearchingProgress and hands back hits with SetResult.
' The control then steps through the hits and raises CurrentResultChanged. _State decides which
' panel UpdateControls shows, and any edit of the text drops back to the entry state. Search modes
' are menu items whose integer id is kept in lblFindMode.Tag and read through FindMode.
Imports TeldalinLNG

Public Class ctrlFindText

    Private Enum FinderState
        Find = 0              ' hledani pomoci lupy, 
        Seaching = 1          ' prave probiha vyhledavani
        Result = 2            ' vysledek hledani
    End Enum

#Region "Events"
    ''' <summary>
    ''' Tells listeners why the current hit moved; Init is used when a new result list is first
    ''' shown.
    ''' </summary>
    Public Enum ResultChangeType
        PrevResult = -1
        Init = 0
        NextResult = 1
    End Enum

    Public Event StartSearching()
    Public Event StopSearching()
    Public Event CurrentResultChanged(ByVal fn_type As ResultChangeType)
    Public Event ResultKeyEnter()
    Public Event ResultClose()
    Public Event MustShowDetails()               ' pri first focusu - zobrazime detaily apod.
    Public Event MustHideDetails()               ' pri lost focusu - prechod do find stavu
#End Region

#Region "Private variables"
    Private _State As FinderState = FinderState.Find
    ''' <summary>
    ''' Hit list set by SetResult and cleared whenever the control returns to the entry state.
    ''' </summary>
    Private _Result As List(Of Object) = Nothing
    ''' <summary>
    ''' -1 means no current hit; otherwise SetCurrentResult keeps it inside 0..Count-1.
    ''' </summary>
    Private _ResultIndex As Integer = -1
    Private _Focused As Boolean = False

    ''' <summary>
    ''' Hover flags that RefreshImgResultPrev/Next combine with Enabled to pick the arrow image.
    ''' </summary>
    Private _imgResultPrevMouse As Boolean = False
    Private _imgResultNextMouse As Boolean = False
#End Region

#Region "Init"
    Public Sub New()
        InitializeComponent()

        ' nastaveni prekladu
        lblFindModeDesc.Text = Lang.Text(14459, "Prohledat")

        ' skinovani
        Skinovani.AplikujSkin(Me, "")

        ' inicializace mod
        FindModsReset()

        Reset()
    End Sub

    ''' <summary>
    ''' Returns to the empty entry state without raising any event; callers leaving a search or
    ''' result raise StopSearching or ResultClose themselves before calling it.
    ''' </summary>
    Public Sub Reset()
        _State = FinderState.Find
        ' State is set to Find before the text is cleared, so the TextChanged handler fired by
        ' this assignment sees Find and does nothing more.
        Text = ""
        pgbSearching.Value = 0

        _ResultIndex = -1
        _Result = Nothing

        UpdateControls()
    End Sub
#End Region

    ''' <summary>
    ''' Only the entry state collapses on focus loss; while searching or showing results the panels
    ''' and hits are kept as they are.
    ''' </summary>
    Public Sub DoLostFocus()
        If _State = FinderState.Find Then
            lblHelp.Visible = True
            Reset()

            RaiseEvent MustHideDetails()
        End If
    End Sub

#Region "Propertiy Text"
    Public Overrides Property Text() As String
        Get
            Return txtFind.Text
        End Get
        Set(ByVal value As String)
            txtFind.Text = value
        End Set
    End Property

    Public Sub SetHelpText(ByVal fc_help As String)
        lblHelp.Text = fc_help
    End Sub

    Public Sub SetFocus()
        txtFind.Select()
    End Sub
#End Region

#Region "ShowDetails, HideDetails"
    Public Sub HideDetails()
        Me.Height = pnlTop.Height
    End Sub

    ''' <summary>
    ''' IsShownDetails relies on these two heights: anything taller than pnlTop counts as expanded.
    ''' </summary>
    Public Sub ShowDetails()
        Me.Height = pnlTop.Height + pnlFind.Height
    End Sub

    Public Function IsShownDetails() As Boolean
        Return (Me.Height > pnlTop.Height)
    End Function
#End Region

#Region "UpdateControls"
    ''' <summary>
    ''' Shows one panel per _State and lays out the children right-aligned to the current width; the
    ''' magnifier and close images share one spot, with exactly one of them visible.
    ''' </summary>
    Private Sub UpdateControls()
        imgFind.Visible = (_State = FinderState.Find)
        imgResultClose.Visible = (_State <> FinderState.Find)
        pnlFind.Visible = (_State = FinderState.Find)
        pnlSearching.Visible = (_State = FinderState.Seaching)
        pnlResult.Visible = (_State = FinderState.Result)

        imgFind.Left = Me.Width - imgFind.Width - 3
        imgResultClose.Left = Me.Width - imgResultClose.Width - 3

        ' The text box and help label stretch up to 2 pixels left of the magnifier.
        txtFind.Width = imgFind.Left - txtFind.Left - 2
        lblHelp.Width = imgFind.Left - txtFind.Left - 2
        pnlFind.Width = Me.Width

        lblFindMode.Left = lblFindModeDesc.Right + 2
        imgFindMode.Left = lblFindMode.Right

        pnlSearching.Width = Me.Width
        pnlResult.Width = Me.Width

        imgResultNext.Left = pnlResult.Width - imgResultNext.Width - 2
        imgResultPrev.Left = imgResultNext.Left - imgResultPrev.Width
    End Sub

    Private Sub ctrlFindText_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        UpdateControls()
    End Sub
#End Region

#Region "FindMods"
    Public Sub FindModsReset()
        lblFindMode.Text = ""
        lblFindMode.Tag = Nothing

        mnuMods.Items.Clear()

        UpdateControls()
    End Sub

    ''' <summary>
    ''' The first mode added becomes current, because FindMode reads 0 while lblFindMode.Tag is
    ''' empty.
    ''' </summary>
    Public Sub FindModAdd(ByVal fn_id As Integer, ByVal fc_name As String)
        Dim lo_mi As ToolStripItem

        lo_mi = mnuMods.Items.Add(fc_name)
        lo_mi.Tag = fn_id
        AddHandler lo_mi.Click, AddressOf mnuFindMode_Click

        If FindMode = 0 Then FindMode = fn_id
    End Sub

    Private Sub lblFindMode_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblFindMode.MouseClick, imgFindMode.MouseClick
        mnuMods.Show(lblFindMode, New Point(0, lblFindMode.Height), ToolStripDropDownDirection.BelowRight)
    End Sub

    Private Sub mnuFindMode_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        FindMode = Convert.ToInt32(DirectCast(sender, ToolStripItem).Tag)
    End Sub

    Public Property FindMode() As Integer
        Get
            ' aktulani ID v lblFindMode.Tag
            Try
                ' Tag holds the id as a string; an empty Tag converts to 0.
                Return Convert.ToInt32(lblFindMode.Tag)
            Catch ex As Exception
                Return 0
            End Try
        End Get
        Set(ByVal value As Integer)
            ' An id absent from the menu leaves the label empty and Tag Nothing, so the getter
            ' then returns 0.
            Dim lo_mi As ToolStripItem

            lblFindMode.Text = ""
            lblFindMode.Tag = Nothing

            For Each lo_mi In mnuMods.Items
                If Convert.ToInt32(lo_mi.Tag) = value Then
                    lblFindMode.Text = lo_mi.Text & ""
                    lblFindMode.Tag = lo_mi.Tag.ToString()
                    Exit For
                End If
            Next

            UpdateControls()
        End Set
    End Property
#End Region

#Region "Start-Searching"
    ''' <summary>
    ''' Does nothing unless in entry state with non-empty text; the search itself is left to the
    ''' handlers of StartSearching.
    ''' </summary>
    Public Sub StartSearch()
        ' nastartuje vyhledavani
        If _State = FinderState.Find AndAlso Text.Length > 0 Then
            ' a je co hledat - nastartujeme vyhledavani
            _State = FinderState.Seaching
            pgbSearching.Value = 0

            ' With the text selected the next keystroke replaces it; any edit fires TextChanged,
            ' which drops back to entry state without raising StopSearching.
            txtFind.SelectAll()

            UpdateControls()

            RaiseEvent StartSearching()
        End If
    End Sub

    ''' <summary>
    ''' Clamps to 0..100, e.g. 150 shows as 100 and -5 as 0.
    ''' </summary>
    Public Sub SetSearchingProgress(ByVal fn_proc As Integer)
        ' kontrola rozsahu
        If fn_proc < 0 Then
            pgbSearching.Value = 0
        ElseIf fn_proc > 100 Then
            pgbSearching.Value = 100
        Else
            pgbSearching.Value = fn_proc
        End If
    End Sub

    Private Sub imgFind_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles imgFind.MouseClick
        Me.StartSearch()
        txtFind.Select()
    End Sub
#End Region

#Region "txtFind - KeyDown"
    ''' <summary>
    ''' Enter starts a search or, on results, raises ResultKeyEnter; Escape raises the matching stop
    ''' event and always resets, even in entry state where it just clears the text; Up/Down step
    ''' through hits only in Result state, otherwise the key goes on to the text box.
    ''' </summary>
    Private Sub txtFind_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtFind.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter
            If _State = FinderState.Find Then
                Me.StartSearch()
            ElseIf _State = FinderState.Result Then
                RaiseEvent ResultKeyEnter()
            End If

            e.Handled = True
        ElseIf e.KeyCode = Keys.Escape Then
            ' Escape
            If _State = FinderState.Seaching Then
                RaiseEvent StopSearching()
            ElseIf _State = FinderState.Result Then
                RaiseEvent ResultClose()
            End If

            Reset()

            e.Handled = True
        ElseIf e.KeyCode = Keys.Up Then
            ' Up-Arrow
            If _State = FinderState.Result Then
                imgResultPrev_MouseClick(Nothing, Nothing)
                e.Handled = True
            End If
        ElseIf e.KeyCode = Keys.Down Then
            ' Down-Arrow
            If _State = FinderState.Result Then
                imgResultNext_MouseClick(Nothing, Nothing)
                e.Handled = True
            End If
        End If
    End Sub
#End Region

#Region "SetResult, ResultChange, _Index, _Type"
    ''' <summary>
    ''' Nothing means no results at all and returns to entry with empty text, while an empty list
    ''' stays in Result state and shows the not-found message.
    ''' </summary>
    Public Sub SetResult(ByVal fo_result As List(Of Object))
        _Result = fo_result
        ' Setting -1 first makes SetCurrentResult(0) count as a change, so Init is raised for a
        ' non-empty list; with an empty list the index is clamped to Count-1 = -1, which is
        ' unchanged, so no event fires.
        _ResultIndex = -1

        If Not _Result Is Nothing Then
            SetCurrentResult(0, ResultChangeType.Init)

            _State = FinderState.Result
            UpdateControls()
        Else
            txtFind.Text = ""
            _ResultIndex = -1
            _Result = Nothing

            _State = FinderState.Find
            UpdateControls()
        End If
    End Sub

    Public Function CurrentResult() As Object
        If _Result Is Nothing Then
            Return Nothing
        ElseIf _ResultIndex < 0 OrElse _ResultIndex >= _Result.Count Then
            Return Nothing
        End If

        Return _Result(_ResultIndex)
    End Function

    ' zobrazeni textu na 5 labelech: #no Nalezen "2." vyskyt
    Private Sub ShowResultText(ByVal fc_text1 As String, ByVal fc_text2 As String, ByVal fc_text3 As String, ByVal fc_text4 As String, ByVal fc_text5 As String)
        lblResult1.Text = fc_text1
        lblResult2.Text = fc_text2
        lblResult3.Text = fc_text3
        lblResult4.Text = fc_text4
        lblResult5.Text = fc_text5

        ' Each label starts at the previous one's right edge, so the five texts read as one line
        ' whatever their widths.
        lblResult2.Left = lblResult1.Right
        lblResult3.Left = lblResult2.Right
        lblResult4.Left = lblResult3.Right
        lblResult5.Left = lblResult4.Right
    End Sub

    ' fn_index je index zobrazeni
    Private Sub SetCurrentResult(ByVal fn_index As Integer, ByVal fn_type As ResultChangeType)
        Dim ll_result As Boolean = False        ' bude true pokud dojde ke zmene indexu vysledku

        If _Result Is Nothing Then Return

        ' normaliuzjeme index
        If fn_index < 0 Then
            If _ResultIndex <> 0 Then ll_result = True
            _ResultIndex = 0
        ElseIf fn_index >= _Result.Count Then
            If _ResultIndex <> _Result.Count - 1 Then ll_result = True
            _ResultIndex = _Result.Count - 1
        Else
            If _ResultIndex <> fn_index Then ll_result = True
            _ResultIndex = fn_index
        End If

        ' zobrazeni textu
        If _Result.Count = 0 Then
            ShowResultText("", Lang.Text(14460, "Nenalezen žádný výskyt"), "", "", "")

            imgResultPrev.Visible = False
            imgResultNext.Visible = False
        ElseIf _Result.Count = 1 Then
            ShowResultText(Lang.Text(14461, "Nalezen"), _Result.Count.ToString(), Lang.Text(14462, "výskyt"), "", "")

            imgResultPrev.Visible = False
            imgResultNext.Visible = False
        Else
            ' With 3 hits at index 1 the second label shows "2." and the fourth shows "3".
            ShowResultText(Lang.Text(14461, "Nalezen"), (_ResultIndex + 1).ToString() + ".", Lang.Text(14463, "výskyt z "), _Result.Count.ToString(), "")

            imgResultPrev.Visible = True
            imgResultNext.Visible = True
        End If

        ' zobrazeni tlacitek
        imgResultPrev.Enabled = (_ResultIndex > 0)
        imgResultNext.Enabled = (_ResultIndex < _Result.Count - 1)

        RefreshImgResultPrev()
        RefreshImgResultNext()

        ' vyvolani zmeny indexu
        If ll_result Then
            RaiseEvent CurrentResultChanged(fn_type)
        End If
    End Sub

    ''' <summary>
    ''' Removes the current hit and picks a neighbour: PrevResult moves to the one before, any other
    ''' type keeps the same position (now the following hit), both clamped to the shortened list.
    ''' </summary>
    Public Sub DeleteCurrentResult(ByVal fn_type As ResultChangeType)
        Dim ln_index As Integer
        Dim ln_prev_index As Integer

        If _ResultIndex < 0 OrElse _ResultIndex >= _Result.Count Then Return

        ln_prev_index = _ResultIndex
        ' Clearing the index makes SetCurrentResult see a change and raise CurrentResultChanged
        ' even when the new index equals the old one; e.g. with 4 hits, deleting index 1 with
        ' NextResult lands on index 1 again and the event still fires.
        _ResultIndex = -1

        ' If this empties the list, the index ends at -1, the not-found text is shown and no event
        ' is raised.
        _Result.RemoveAt(ln_prev_index)

        If fn_type = ResultChangeType.PrevResult Then
            ' chceme Zpet
            ln_index = ln_prev_index - 1
            If ln_index < 0 Then
                SetCurrentResult(0, fn_type)
            ElseIf ln_index < _Result.Count Then
                SetCurrentResult(ln_index, fn_type)
            Else
                SetCurrentResult(_Result.Count - 1, fn_type)
            End If
        Else
            ' chceme dalsi
            If ln_prev_index < _Result.Count Then
                SetCurrentResult(ln_prev_index, fn_type)
            Else
                SetCurrentResult(_Result.Count - 1, fn_type)
            End If
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Acts like Escape, and also brings the help label back.
    ''' </summary>
    Private Sub imgResultClose_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles imgResultClose.MouseClick
        If _State = FinderState.Seaching Then
            RaiseEvent StopSearching()
        ElseIf _State = FinderState.Result Then
            RaiseEvent ResultClose()
        End If

        lblHelp.Visible = True
        Reset()
    End Sub

    ''' <summary>
    ''' Also called from the Down key with Nothing arguments, which this handler does not use.
    ''' </summary>
    Private Sub imgResultNext_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles imgResultNext.MouseClick
        If _Result Is Nothing Then Return

        SetCurrentResult(_ResultIndex + 1, ResultChangeType.NextResult)
    End Sub

    Private Sub imgResultPrev_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles imgResultPrev.MouseClick
        If _Result Is Nothing Then Return

        SetCurrentResult(_ResultIndex - 1, ResultChangeType.PrevResult)
    End Sub

    Private Sub txtFind_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFind.GotFocus
        lblHelp.Visible = False

        RaiseEvent MustShowDetails()
    End Sub

    Private Sub txtFind_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFind.LostFocus
        DoLostFocus()
    End Sub

    ''' <summary>
    ''' Any edit outside entry state discards the results silently; neither StopSearching nor
    ''' ResultClose is raised here.
    ''' </summary>
    Private Sub txtFind_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFind.TextChanged
        If Not _State = FinderState.Find Then
            _State = FinderState.Find
            _ResultIndex = -1
            _Result = Nothing

            UpdateControls()
        End If
    End Sub

#Region "RefreshImageResultX"
    ''' <summary>
    ''' The image is chosen by Enabled first, then by the hover flag.
    ''' </summary>
    Private Sub RefreshImgResultPrev()
        If Not imgResultPrev.Enabled Then
            imgResultPrev.ImageIndex = 4
        ElseIf Not _imgResultPrevMouse Then
            imgResultPrev.ImageIndex = 5
        Else
            imgResultPrev.ImageIndex = 6
        End If
    End Sub

    Private Sub RefreshImgResultNext()
        If Not imgResultNext.Enabled Then
            imgResultNext.ImageIndex = 7
        ElseIf Not _imgResultNextMouse Then
            imgResultNext.ImageIndex = 8
        Else
            imgResultNext.ImageIndex = 9
        End If
    End Sub
#End Region

#Region "Lupa - image-itrface"
    ''' <summary>
    ''' Swaps between two images while the pointer is over the magnifier.
    ''' </summary>
    Private Sub imgFind_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imgFind.MouseEnter
        imgFind.ImageIndex = 1
    End Sub

    Private Sub imgFind_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles imgFind.MouseLeave
        imgFind.ImageIndex = 0
    End Sub
#End Region

#Region "Close - image-interface"
    Private Sub imgResultClose_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles imgResultClose.MouseEnter
        imgResultClose.ImageIndex = 3
    End Sub

    Private Sub imgResultClose_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles imgResultClose.MouseLeave
        imgResultClose.ImageIndex = 2
    End Sub
#End Region

#Region "Prev Next - image-into"
    Private Sub imgResultPrev_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles imgResultPrev.MouseEnter
        _imgResultPrevMouse = True
        RefreshImgResultPrev()
    End Sub

    Private Sub imgResultPrev_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles imgResultPrev.MouseLeave
        _imgResultPrevMouse = False
        RefreshImgResultPrev()
    End Sub

    Private Sub imgResultNext_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles imgResultNext.MouseEnter
        _imgResultNextMouse = True
        RefreshImgResultNext()
    End Sub

    Private Sub imgResultNext_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles imgResultNext.MouseLeave
        _imgResultNextMouse = False
        RefreshImgResultNext()
    End Sub
#End Region

    ''' <summary>
    ''' Clicks on the bar or the help label pass focus to the text box, whose GotFocus handler hides
    ''' the help and raises MustShowDetails.
    ''' </summary>
    Private Sub pnlTop_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pnlTop.MouseClick
        txtFind.Select()
    End Sub

    Private Sub lblHelp_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblHelp.MouseClick
        txtFind.Select()
    End Sub
End Class
