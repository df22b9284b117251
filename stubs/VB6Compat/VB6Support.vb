' Stand-in for the VB6 compatibility library (Microsoft.VisualBasic.Compatibility), which is not
' to be had here: only the members that the program calls.
Namespace Microsoft.VisualBasic.Compatibility.VB6
    Public Module Support
        Public Function Format(ByVal expression As Object, Optional ByVal style As String = "") As String
            Throw New NotImplementedException()
        End Function
        Public Function TwipsToPixelsX(ByVal x As Double) As Double
            Throw New NotImplementedException()
        End Function
        Public Function TwipsToPixelsY(ByVal y As Double) As Double
            Throw New NotImplementedException()
        End Function
        Public Function PixelsToTwipsX(ByVal x As Double) As Double
            Throw New NotImplementedException()
        End Function
        Public Function PixelsToTwipsY(ByVal y As Double) As Double
            Throw New NotImplementedException()
        End Function
        Public Function GetPath() As String
            Throw New NotImplementedException()
        End Function
        Public Function CopyArray(ByVal source As Array) As Array
            Throw New NotImplementedException()
        End Function
        Public Function FontChangeName(ByVal font As Font, ByVal name As String) As Font
            Throw New NotImplementedException()
        End Function
        Public Function GetItemData(ByVal list As Object, ByVal index As Integer) As Integer
            Throw New NotImplementedException()
        End Function
        Public Sub SetItemString(ByVal list As Object, ByVal index As Integer, ByVal text As String)
            Throw New NotImplementedException()
        End Sub
    End Module

    Public Class ListBoxItem
        Public ItemString As String
        Public ItemData As Integer
        Public Sub New(ByVal text As String, ByVal data As Integer)
            ItemString = text : ItemData = data
        End Sub
        Public Overrides Function ToString() As String
            Return ItemString
        End Function
    End Class

    Public Class ControlArray(Of T As Control)
        Inherits System.ComponentModel.Component
        Implements System.ComponentModel.ISupportInitialize
        Public Event Enter As EventHandler
        Public Event Leave As EventHandler
        Public Event KeyPress As KeyPressEventHandler
        Public Sub New(ByVal container As System.ComponentModel.IContainer)
        End Sub
        Public Sub SetIndex(ByVal item As T, ByVal index As Short)
        End Sub
        Public Function GetIndex(ByVal item As T) As Short
        End Function
        Default Public ReadOnly Property Item(ByVal index As Short) As T
            Get
            End Get
        End Property
        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub
    End Class
    Public Class TextBoxArray
        Inherits ControlArray(Of TextBox)
        Public Sub New(ByVal container As System.ComponentModel.IContainer)
            MyBase.New(container)
        End Sub
    End Class
    Public Class LabelArray
        Inherits ControlArray(Of Label)
        Public Sub New(ByVal container As System.ComponentModel.IContainer)
            MyBase.New(container)
        End Sub
    End Class
    Public Class PictureBoxArray
        Inherits ControlArray(Of PictureBox)
        Public Sub New(ByVal container As System.ComponentModel.IContainer)
            MyBase.New(container)
        End Sub
    End Class
End Namespace
