Imports System.Collections
Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>Reaches the library's Friend and Private members the way the tests need them.</summary>
Module Pomocnik
    Private Const Vse As BindingFlags = BindingFlags.Instance Or BindingFlags.Static Or BindingFlags.Public Or BindingFlags.NonPublic
    Private ReadOnly Fronta As New Concurrent.BlockingCollection(Of Action)
    Private ReadOnly Vlakno As Threading.Thread = SpustVlakno()
    ''' <summary>An exception thrown inside a window procedure, which Windows Forms only reports.</summary>
    Private ChybaOkna As Exception

    Private Function SpustVlakno() As Threading.Thread
        Dim vlakno As New Threading.Thread(Sub()
                                               For Each akce As Action In Fronta.GetConsumingEnumerable()
                                                   akce()
                                               Next
                                           End Sub) With {.IsBackground = True}
        vlakno.SetApartmentState(Threading.ApartmentState.STA)
        AddHandler Application.ThreadException, Sub(s, e) ChybaOkna = e.Exception
        vlakno.Start()
        Return vlakno
    End Function

    ''' <summary>Runs a test on the one thread that holds all controls: xunit moves tests between
    ''' threads, and Mono's Windows Forms with its X11 and GDI+ libraries then hang or crash at
    ''' random.</summary>
    Sub NaVlakne(ByVal test As Action)
        Dim chyba As Exception = Nothing
        Using hotovo As New Threading.ManualResetEventSlim
            Fronta.Add(Sub()
                           Try
                               ChybaOkna = Nothing
                               test()
                               If ChybaOkna IsNot Nothing Then Throw New Exception("Chyba v okně", ChybaOkna)
                               ' Graphics the controls leave undisposed are finalized here, while no
                               ' control draws: Mono's finalizer otherwise deadlocks with drawing.
                               GC.Collect()
                               GC.WaitForPendingFinalizers()
                           Catch ex As Exception
                               chyba = ex
                           Finally
                               hotovo.Set()
                           End Try
                       End Sub)
            hotovo.Wait()
        End Using
        If chyba IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(chyba).Throw()
    End Sub

    ''' <summary>A field or property of the object, public or not.</summary>
    Function Clen(ByVal objekt As Object, ByVal jmeno As String) As Object
        Dim typ As Type = objekt.GetType()
        Do
            Dim vlastnost As PropertyInfo = typ.GetProperty(jmeno, Vse Or BindingFlags.DeclaredOnly)
            If vlastnost IsNot Nothing Then Return vlastnost.GetValue(objekt, Nothing)
            Dim pole As FieldInfo = typ.GetField(jmeno, Vse Or BindingFlags.DeclaredOnly)
            If pole IsNot Nothing Then Return pole.GetValue(objekt)
            typ = typ.BaseType
        Loop
    End Function

    ''' <summary>Calls a method of the object (or, given a Type, a shared one), public or not, such as
    ''' an event handler.</summary>
    Function Zavolej(ByVal objekt As Object, ByVal jmeno As String, ParamArray argumenty() As Object) As Object
        Dim typ As Type = If(TypeOf objekt Is Type, CType(objekt, Type), objekt.GetType())
        Do
            For Each metoda As MethodInfo In typ.GetMethods(Vse Or BindingFlags.DeclaredOnly)
                If metoda.Name = jmeno AndAlso metoda.GetParameters().Length = argumenty.Length Then Return metoda.Invoke(objekt, argumenty)
            Next
            typ = typ.BaseType
        Loop
    End Function

    ''' <summary>A shown form holding the given controls, one below the other.</summary>
    Function Formular(ParamArray prvky() As Control) As Form
        Dim form As New Form With {.Width = 600, .Height = 500}
        Dim y As Integer = 0
        For Each prvek As Control In prvky
            prvek.Top = y
            y += prvek.Height + 2
            form.Controls.Add(prvek)
        Next
        form.Show()
        Application.DoEvents()
        Return form
    End Function

    ''' <summary>The open form of that class name, such as a drop-down the control opened.</summary>
    Function OtevrenyFormular(ByVal nazevTridy As String) As Form
        For Each form As Form In Application.OpenForms
            If form.GetType().Name = nazevTridy Then Return form
        Next
        Return Nothing
    End Function

    ''' <summary>An inner text box of the control, by name.</summary>
    Function Pole(ByVal prvek As Control, ByVal jmeno As String) As TextBox
        Return CType(Clen(prvek, jmeno), TextBox)
    End Function

    ''' <summary>Hands the control a window message, as the windowing system does.</summary>
    Sub Zprava(ByVal prvek As Control, ByVal zprava As Integer, ByVal wParam As Integer, ByVal lParam As Integer)
        Zavolej(prvek, "WndProc", Message.Create(prvek.Handle, zprava, New IntPtr(wParam), New IntPtr(lParam)))
    End Sub

    Function Mys(ByVal x As Integer, ByVal y As Integer) As MouseEventArgs
        Return New MouseEventArgs(MouseButtons.Left, 1, x, y, 0)
    End Function
End Module
