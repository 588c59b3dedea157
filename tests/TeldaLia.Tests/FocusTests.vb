Public Class FocusTests
    ''' <summary>Under Mono, focusing a child raised the control's Enter again inside its own Select
    ''' and the stack overflowed, ending the whole test run.</summary>
    <Fact>
    Public Sub ClickingIntoAnyPartOfTheControlDoesNotRecurse()
        NaVlakne(
            Sub()
                Dim jinam As New TextBox
                Dim prvky As Control() = {New CasTextBox, New CisloTextBox, New CasovePasmoTextBox, New CMultiCheckBox, New DatumTextBox, New NadrzTextBox}
                Dim form As Form = Formular(jinam)
                form.Controls.AddRange(prvky)
                For Each prvek As Control In prvky
                    For Each dite As Control In prvek.Controls
                        jinam.Focus()
                        dite.Focus()
                        Application.DoEvents()
                    Next
                    prvek.Focus()
                    Assert.True(prvek.ContainsFocus)
                Next
                form.Close()
            End Sub)
    End Sub
End Class
