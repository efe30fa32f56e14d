' Stand-in for the VB6 compatibility library's control arrays, which are not to be had here:
' controls of one kind held under a Short index, as the designer code sets them.
Namespace Microsoft.VisualBasic.Compatibility.VB6
    Public MustInherit Class ControlArray(Of T As Control)
        Inherits Component
        Implements ISupportInitialize

        Private ReadOnly m_Controls As New Dictionary(Of Short, T)

        Protected Sub New(ByVal Container As IContainer)
            Container.Add(Me)
        End Sub

        Public Sub SetIndex(ByVal Control As T, ByVal Index As Short)
            m_Controls(Index) = Control
            OnControlAdded(Control)
        End Sub

        Public Function GetIndex(ByVal Control As T) As Short
            Return m_Controls.First(Function(l_Pair) l_Pair.Value Is Control).Key
        End Function

        Default Public ReadOnly Property Item(ByVal Index As Short) As T
            Get
                Return m_Controls(Index)
            End Get
        End Property

        Protected Overridable Sub OnControlAdded(ByVal Control As T)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class LabelArray
        Inherits ControlArray(Of Label)
        Public Sub New(ByVal Container As IContainer)
            MyBase.New(Container)
        End Sub
    End Class

    Public Class PanelArray
        Inherits ControlArray(Of Panel)
        Public Sub New(ByVal Container As IContainer)
            MyBase.New(Container)
        End Sub
    End Class

    Public Class TextBoxArray
        Inherits ControlArray(Of TextBox)
        Public Sub New(ByVal Container As IContainer)
            MyBase.New(Container)
        End Sub
    End Class

    Public Class RadioButtonArray
        Inherits ControlArray(Of RadioButton)
        ''' <summary>
        ''' Raised with the button itself as sender, so the handler can ask for its index.
        ''' </summary>
        Public Event CheckedChanged As EventHandler

        Public Sub New(ByVal Container As IContainer)
            MyBase.New(Container)
        End Sub

        Protected Overrides Sub OnControlAdded(ByVal Control As RadioButton)
            AddHandler Control.CheckedChanged, Sub(sender, e) RaiseEvent CheckedChanged(sender, e)
        End Sub
    End Class
End Namespace
