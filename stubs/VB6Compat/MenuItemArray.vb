' Stands in for Microsoft.VisualBasic.Compatibility.VB6.MenuItemArray (the VB6 menu control array
' of the .NET Framework compatibility library): items by index, and their Click and Popup events
' raised with the item as sender (also when Mono raises them on a copy that it merged into an MDI
' parent's menu, since the copy keeps the item's handlers).
Imports System.ComponentModel

Namespace Microsoft.VisualBasic.Compatibility.VB6

    Public Class MenuItemArray
        Inherits Component
        Implements ISupportInitialize

        Private ReadOnly items As New Collections.Generic.SortedDictionary(Of Short, MenuItem)

        Public Event Click As EventHandler
        Public Event Popup As EventHandler

        Public Sub New(ByVal Container As IContainer)
            MyBase.New()
            If Container IsNot Nothing Then Container.Add(Me)
        End Sub

        Public Sub SetIndex(ByVal o As MenuItem, ByVal Index As Short)
            items(Index) = o
            AddHandler o.Click, Sub(sender, e) RaiseEvent Click(o, e)
            AddHandler o.Popup, Sub(sender, e) RaiseEvent Popup(o, e)
        End Sub

        Public Function GetIndex(ByVal o As MenuItem) As Short
            For Each kv As Collections.Generic.KeyValuePair(Of Short, MenuItem) In items
                If kv.Value Is o Then Return kv.Key
            Next
            Throw New ArgumentException("The menu item is not in this array.")
        End Function

        Default Public ReadOnly Property Item(ByVal Index As Short) As MenuItem
            Get
                Return items(Index)
            End Get
        End Property

        Public Function LBound() As Short
            For Each k As Short In items.Keys
                Return k
            Next
            Return 0
        End Function

        Public Function UBound() As Short
            Dim u As Short = -1
            For Each k As Short In items.Keys
                u = k
            Next
            Return u
        End Function

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

    End Class

End Namespace
