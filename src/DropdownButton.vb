' Turns an ordinary WinForms Button into a split button by keeping per-button state in shared
' dictionaries keyed by the Button, so Init must run for a button before any other member, because
' each one indexes those dictionaries directly. While the dropdown is enabled, the button's Text
' is blanked and _Paint draws the saved label, an arrow strip on the right and a divider. _Click
' then uses the click position either to open a lazily built menu of added items or to call the
' button callback. _TextChanged keeps the saved label in step with later Text changes, and one
' shared flag stops the class from reacting to its own Text writes.
Imports System.Windows.Forms.ToolStripItem
Imports System.Runtime.CompilerServices
Imports TeldalinLNG

Public Class DropdownButton
   ''' <summary>
   ''' Width of the arrow strip at the right edge; with the 3 pixel margin, a button 100 wide treats
   ''' clicks at X &gt;= 80 as arrow clicks.
   ''' </summary>
   Private Const _DropdownWidth As Integer = 17
   ''' <summary>
   ''' AddDropdownSeparator stores this constant, and the menu build tests it with Is, by reference,
   ''' to emit a ToolStripSeparator.
   ''' </summary>
   Private Const _DropdownSeparator As String = "---"

   ''' <summary>
   ''' Holds the caption, because Text is blanked while the dropdown is enabled.
   ''' </summary>
   Private Shared _Label As New Dictionary(Of Button, String)
   Private Shared _BtnCallback As New Dictionary(Of Button, ButtonCallback)
   Private Shared _DrpCallback As New Dictionary(Of Button, DropdownCallback)
   Private Shared _Items As New Dictionary(Of Button, List(Of KeyValuePair(Of String, Object)))
   Private Shared _DrpEnabled As New Dictionary(Of Button, Boolean)
   Private Shared _Brushes As New Dictionary(Of Color, Brush)
   ''' <summary>
   ''' One flag shared by all buttons, so it is set only around the class's own Text writes and
   ''' reset in Finally blocks.
   ''' </summary>
   Private Shared _Ignore_TextChanged As Boolean = False
   ''' <summary>
   ''' Last press per button, removed on MouseUp.
   ''' </summary>
   Private Shared _MouseDown As New Dictionary(Of Button, MouseEventArgs)

   Public Shared Sub Init(ByVal fo_Btn As Button, _
                          ByVal fo_ButtonCallback As ButtonCallback, _
                          ByVal fo_DropdownCallback As DropdownCallback, _
                          ByVal fl_DropdownInitiallyEnabled As Boolean)
      _Label(fo_Btn) = fo_Btn.Text
      _BtnCallback(fo_Btn) = fo_ButtonCallback
      _DrpCallback(fo_Btn) = fo_DropdownCallback
      _Items(fo_Btn) = New List(Of KeyValuePair(Of String, Object))()
      ' Forced to False so the setter below sees a change when the initial value is True; with
      ' False it exits early and Text stays as it is.
      _DrpEnabled(fo_Btn) = False
      AddHandler fo_Btn.Click, AddressOf _Click
      AddHandler fo_Btn.MouseDown, AddressOf _MouseDownHandler
      AddHandler fo_Btn.MouseUp, AddressOf _MouseUpHandler
      AddHandler fo_Btn.TextChanged, AddressOf _TextChanged
      DropdownEnabled(fo_Btn) = fl_DropdownInitiallyEnabled
   End Sub

   Public Shared Sub AddDropdownItem(ByVal fo_Btn As Button, _
                                     ByVal fc_ItemText As String, _
                                     ByVal fo_ItemValue As Object)
      _Items(fo_Btn).Add(New KeyValuePair(Of String, Object)(fc_ItemText, fo_ItemValue))
      ' The menu is built again, with the new item, on the next arrow click.
      If fo_Btn.ContextMenuStrip IsNot Nothing Then fo_Btn.ContextMenuStrip.Dispose()
      fo_Btn.ContextMenuStrip = Nothing
   End Sub

   Public Shared Sub AddDropdownSeparator(ByVal fo_Btn As Button)
      AddDropdownItem(fo_Btn, _DropdownSeparator, Nothing)
   End Sub

   Public Shared Sub ClearDropdownItems(ByVal fo_Btn As Button)
      _Items(fo_Btn).Clear()
      If fo_Btn.ContextMenuStrip IsNot Nothing Then fo_Btn.ContextMenuStrip.Dispose()
      fo_Btn.ContextMenuStrip = Nothing
   End Sub

   Public Shared Property DropdownEnabled(ByVal fo_Btn As Button) As Boolean
      Get
         Return _DrpEnabled(fo_Btn)
      End Get
      Set(ByVal value As Boolean)
         ' The early exit keeps the Paint handler from being attached twice.
         If value = _DrpEnabled(fo_Btn) Then Exit Property
         Try
            _Ignore_TextChanged = True
            Select Case value
               Case True
                  ' Blank Text stops the button drawing its own caption; _Paint draws _Label
                  ' instead.
                  fo_Btn.Text = ""
                  AddHandler fo_Btn.Paint, AddressOf _Paint
               Case False
                  fo_Btn.Text = _Label(fo_Btn)
                  RemoveHandler fo_Btn.Paint, AddressOf _Paint
            End Select
            _DrpEnabled(fo_Btn) = value
         Finally
            _Ignore_TextChanged = False
         End Try
      End Set
   End Property

   Private Shared Sub _Paint(ByVal sender As Object, ByVal e As PaintEventArgs)
      Dim fo_Btn As Button = sender
      Dim li_Image As Image = My.Resources.Dropdown
      ' Centres the arrow in the strip: for a width of 100 and an image 7 wide, X = 100 - 2 - 24 \
      ' 2 = 86.
      e.Graphics.DrawImage(li_Image, fo_Btn.Width - 2 - (_DropdownWidth + li_Image.Width) \ 2, (fo_Btn.Height - li_Image.Height) \ 2)
      ' Each read of the resource gives a new bitmap.
      li_Image.Dispose()
      Dim lo_Brush As Brush = Nothing
      ' One brush per distinct ForeColor, reused by every button and kept in the shared cache.
      If _Brushes.TryGetValue(fo_Btn.ForeColor, lo_Brush) = False Then
         lo_Brush = New SolidBrush(fo_Btn.ForeColor)
         _Brushes(fo_Btn.ForeColor) = lo_Brush
      End If
      Dim li_Size As SizeF = e.Graphics.MeasureString(_Label(fo_Btn), fo_Btn.Font)
      ' Centres the label in the area left of the strip: for a width of 100 and text 40 wide, X =
      ' (100 - 17 - 3 - 40) / 2 = 20.
      e.Graphics.DrawString(_Label(fo_Btn), fo_Btn.Font, lo_Brush, (fo_Btn.Width - _DropdownWidth - 3 - li_Size.Width) / 2, (fo_Btn.Height - li_Size.Height) / 2)
      ' The divider sits at Width - 20, the same boundary that _Click uses to tell arrow clicks
      ' from button clicks.
      e.Graphics.DrawLine(Skinovani.Pero("SystemColors.ActiveBorder"), fo_Btn.Width - 3 - _DropdownWidth, 3, fo_Btn.Width - 3 - _DropdownWidth, fo_Btn.Height - 4)
   End Sub

   Private Shared Sub _MouseDownHandler(ByVal sender As Object, ByVal e As MouseEventArgs)
      _MouseDown(CType(sender, Button)) = e
   End Sub

   ''' <summary>
   ''' The click that a press starts comes before its MouseUp. A press released off the button
   ''' starts no click, and a later keyboard click must not find it.
   ''' </summary>
   Private Shared Sub _MouseUpHandler(ByVal sender As Object, ByVal e As MouseEventArgs)
      _MouseDown.Remove(CType(sender, Button))
   End Sub

   Private Shared Sub _Click(ByVal sender As Object, ByVal e As EventArgs)
      Dim fo_Btn As Button = sender
      ' Mono raises a mouse click with plain EventArgs; the press that started it stands in. It is
      ' dropped on MouseUp, which follows the click.
      Dim lo_Stisk As MouseEventArgs = Nothing
      _MouseDown.TryGetValue(fo_Btn, lo_Stisk)
      If Not TypeOf e Is MouseEventArgs AndAlso lo_Stisk IsNot Nothing Then e = lo_Stisk
      If DropdownEnabled(fo_Btn) Then
         ' A keyboard click with plain EventArgs and no stored press fails this exact type test
         ' and goes to the button callback.
         If e.GetType Is GetType(MouseEventArgs) Then
            Dim fo_ME As MouseEventArgs = e
            If fo_ME.Location.X >= fo_Btn.Width - _DropdownWidth - 3 Then
               ' klick na sipku
               If _Items(fo_Btn).Count = 0 Then
                  ' With no items, the dropdown callback gets Nothing for both text and value, so
                  ' the caller can react in its own way.
                  _DrpCallback(fo_Btn)(fo_Btn, Nothing, Nothing)
               Else
                  ' The menu is built once. ClearDropdownItems and AddDropdownItem set it to
                  ' Nothing so the next arrow click rebuilds it.
                  If fo_Btn.ContextMenuStrip Is Nothing Then
                     fo_Btn.ContextMenuStrip = New ContextMenuStrip
                     ' The menu is at least as wide as the button.
                     fo_Btn.ContextMenuStrip.MinimumSize = New Size(fo_Btn.Width, 0)
                     For Each li_Polozka As KeyValuePair(Of String, Object) In _Items(fo_Btn)
                        If li_Polozka.Key Is _DropdownSeparator Then
                           Dim fo_Add_Separator As New ToolStripSeparator()
                           fo_Btn.ContextMenuStrip.Items.Add(fo_Add_Separator)
                        Else
                           ' The Tag carries the button and the item pair so that the shared
                           ' _ItemClick handler can recover both.
                           Dim fo_Add_MenuItem As New ToolStripMenuItem With _
                           {
                              .Text = li_Polozka.Key,
                              .Tag = New Object() {fo_Btn, li_Polozka}
                           }
                           AddHandler fo_Add_MenuItem.Click, AddressOf _ItemClick
                           fo_Btn.ContextMenuStrip.Items.Add(fo_Add_MenuItem)
                        End If
                     Next
                     ' After all items are added, each menu item is fixed at the strip width minus
                     ' 1 so the rows are equal in width; separators are skipped.
                     For Each lo_Item As Object In fo_Btn.ContextMenuStrip.Items
                        If lo_Item.GetType Is GetType(ToolStripMenuItem) Then
                           Dim lo_Polozka As ToolStripMenuItem = lo_Item
                           lo_Polozka.AutoSize = False
                           lo_Polozka.Width = fo_Btn.ContextMenuStrip.Width - 1
                        End If
                     Next
                  End If
                  ' Opens below the button, aligned with its left edge.
                  fo_Btn.ContextMenuStrip.Show(fo_Btn, New Point(0, fo_Btn.Height), ToolStripDropDownDirection.Default)
               End If
               ' An arrow click never reaches the button callback.
               Exit Sub
            End If
         End If
      End If
      ' normalni klick
      _BtnCallback(fo_Btn)(fo_Btn)
   End Sub

   Private Shared Sub _TextChanged(ByVal sender As Object, ByVal e As EventArgs)
      If _Ignore_TextChanged Then Exit Sub
      Dim fo_Btn As Button = sender
      ' The new text becomes the label even while the dropdown is disabled, so later enabling and
      ' disabling paint and restore it.
      _Label(fo_Btn) = fo_Btn.Text
      If Not _DrpEnabled(fo_Btn) Then Exit Sub
      Try
         _Ignore_TextChanged = True
         ' Blanked again so only _Paint shows the label; the Refresh then redraws it with the new
         ' text.
         fo_Btn.Text = ""
      Finally
         _Ignore_TextChanged = False
      End Try
      fo_Btn.Refresh()
   End Sub

   Private Shared Sub _ItemClick(ByVal sender As Object, ByVal e As EventArgs)
      Dim fo_Item As ToolStripMenuItem = sender
      Dim lo_UserVar As Object() = CType(fo_Item.Tag, Object())
      Dim fo_Btn As Button = lo_UserVar(0)
      Dim fo_ItemCont As KeyValuePair(Of String, Object) = lo_UserVar(1)
      ' The callback receives the text and value exactly as AddDropdownItem stored them.
      _DrpCallback(fo_Btn)(fo_Btn, fo_ItemCont.Key, fo_ItemCont.Value)
   End Sub


   Public Delegate Sub ButtonCallback(ByVal fo_Btn As Button)
   ''' <summary>
   ''' Called with Nothing text and value when the arrow is clicked and no items exist.
   ''' </summary>
   Public Delegate Sub DropdownCallback(ByVal fo_Btn As Button, _
                                        ByVal fc_ItemText As String, _
                                        ByVal fo_ItemValue As Object)

End Class
