' Stand-in for the VB6 compatibility library (Microsoft.VisualBasic.Compatibility), which is not
' to be had here: only the members that the program calls.
Namespace Microsoft.VisualBasic.Compatibility.VB6
    Public Module Support
        ' 1440 twips an inch at 96 pixels an inch.
        Private Const TwipsPerPixel As Double = 15

        ''' <summary>
        ''' VB6 Format: a style of "@" only right-aligns the text in the width of the @ count (a
        ''' longer text stays whole); a numeric String is formatted as the number it holds, any
        ''' other String comes back as it is.
        ''' </summary>
        Public Function Format(ByVal expression As Object, Optional ByVal style As String = "") As String
            If style <> "" AndAlso style.Trim("@"c) = "" Then Return CStr(expression).PadLeft(style.Length)
            If TypeOf expression Is String Then
                If Not IsNumeric(expression) Then Return expression
                expression = CDbl(expression)
            End If
            Return Strings.Format(expression, style)
        End Function
        Public Function TwipsToPixelsX(ByVal x As Double) As Double
            Return x / TwipsPerPixel
        End Function
        Public Function TwipsToPixelsY(ByVal y As Double) As Double
            Return y / TwipsPerPixel
        End Function
        Public Function PixelsToTwipsX(ByVal x As Double) As Double
            Return x * TwipsPerPixel
        End Function
        Public Function PixelsToTwipsY(ByVal y As Double) As Double
            Return y * TwipsPerPixel
        End Function
        ''' <summary>The program's folder, without a closing separator (VB6 App.Path).</summary>
        Public Function GetPath() As String
            Return AppDomain.CurrentDomain.BaseDirectory.TrimEnd("\"c, "/"c)
        End Function
        Public Function CopyArray(ByVal source As Array) As Array
            If source Is Nothing Then Return Nothing
            Return source.Clone()
        End Function
        Public Function FontChangeName(ByVal font As Font, ByVal name As String) As Font
            Return New Font(name, font.Size, font.Style, font.Unit)
        End Function
        ''' <summary>The ItemData of a ListBoxItem in a ListBox or ComboBox; 0 for any other item.</summary>
        Public Function GetItemData(ByVal list As Object, ByVal index As Integer) As Integer
            Dim item As Object = list.Items(index)
            If TypeOf item Is ListBoxItem Then Return item.ItemData
            Return 0
        End Function
        Public Sub SetItemString(ByVal list As Object, ByVal index As Integer, ByVal text As String)
            list.Items(index) = text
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

    ''' <summary>
    ''' A VB6 control array: the member controls by index, and their Enter, Leave and KeyPress
    ''' events raised as the array's own, with the member as sender.
    ''' </summary>
    Public Class ControlArray(Of T As Control)
        Inherits System.ComponentModel.Component
        Implements System.ComponentModel.ISupportInitialize
        Private ReadOnly members As New Hashtable
        Public Event Enter As EventHandler
        Public Event Leave As EventHandler
        Public Event KeyPress As KeyPressEventHandler
        Public Sub New(ByVal container As System.ComponentModel.IContainer)
        End Sub
        Public Sub SetIndex(ByVal item As T, ByVal index As Short)
            members(index) = item
            AddHandler item.Enter, Sub(sender, e) RaiseEvent Enter(sender, e)
            AddHandler item.Leave, Sub(sender, e) RaiseEvent Leave(sender, e)
            AddHandler item.KeyPress, Sub(sender, e) RaiseEvent KeyPress(sender, e)
        End Sub
        Public Function GetIndex(ByVal item As T) As Short
            For Each entry As DictionaryEntry In members
                If entry.Value Is item Then Return entry.Key
            Next
            Return -1
        End Function
        Default Public ReadOnly Property Item(ByVal index As Short) As T
            Get
                Return members(index)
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
