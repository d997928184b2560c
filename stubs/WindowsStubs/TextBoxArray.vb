' Stand-in for Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray, part of the VB6 compatibility
' library, which is not on this machine. It keeps the designer's text boxes by index and raises
' Validating with the box that lost focus as sender.
Namespace Microsoft.VisualBasic.Compatibility.VB6

    Public Class TextBoxArray
        Inherits Component
        Implements ISupportInitialize

        Private ReadOnly boxes As New Dictionary(Of Short, TextBox)

        Public Event Validating As CancelEventHandler

        Public Sub New(ByVal Container As IContainer)
            Container.Add(Me)
        End Sub

        Default Public ReadOnly Property Item(ByVal Index As Short) As TextBox
            Get
                Return boxes(Index)
            End Get
        End Property

        Public Sub SetIndex(ByVal o As TextBox, ByVal Index As Short)
            boxes(Index) = o
            AddHandler o.Validating, AddressOf Box_Validating
        End Sub

        Public Function GetIndex(ByVal o As TextBox) As Short
            For Each pair In boxes
                If pair.Value Is o Then Return pair.Key
            Next
            Throw New ArgumentException("The control is not in this array.")
        End Function

        Private Sub Box_Validating(ByVal sender As Object, ByVal e As CancelEventArgs)
            RaiseEvent Validating(sender, e)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

    End Class

End Namespace
