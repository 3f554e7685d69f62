Imports System.ComponentModel

''' <summary>
''' A BindingSource for a grid whose list is replaced while the screen is open. A new DataSource
''' makes BindingSource raise PropertyDescriptorChanged and then Reset. Mono's CurrencyManager keeps
''' the old position through the first of them, and a DataGridView bound to it rebuilds its rows
''' and then throws ("Specified argument was out of the range of valid values") when that position
''' lies past the end of the new list. A Reset raised first lets the CurrencyManager bring the
''' position into the new list (-1 when it is empty), as .NET's does on its own.
''' </summary>
Public Class ResetSafeBindingSource
    Inherits BindingSource

    Protected Overrides Sub OnListChanged(ByVal e As ListChangedEventArgs)
        ' The constructor sets the first list before the CurrencyManager exists.
        If e.ListChangedType = ListChangedType.PropertyDescriptorChanged AndAlso CurrencyManager IsNot Nothing AndAlso Position >= Count Then
            MyBase.OnListChanged(New ListChangedEventArgs(ListChangedType.Reset, -1))
        End If
        MyBase.OnListChanged(e)
    End Sub
End Class
