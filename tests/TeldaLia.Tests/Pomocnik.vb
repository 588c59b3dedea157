Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>Base of the test classes. WinForms would install its synchronisation context on the test
''' thread when the first control is made, and xunit's continuations posted there wait for a message
''' loop that never runs; under Mono the run then hangs at random.</summary>
Public MustInherit Class TestOken
    Shared Sub New()
        WindowsFormsSynchronizationContext.AutoInstall = False
    End Sub
End Class

''' <summary>Reaches the library's Friend and Private members the way the tests need them.</summary>
Module Pomocnik
    Private Const Vse As BindingFlags = BindingFlags.Instance Or BindingFlags.Static Or BindingFlags.Public Or BindingFlags.NonPublic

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

    Function Mys(ByVal x As Integer, ByVal y As Integer) As MouseEventArgs
        Return New MouseEventArgs(MouseButtons.Left, 1, x, y, 0)
    End Function
End Module
