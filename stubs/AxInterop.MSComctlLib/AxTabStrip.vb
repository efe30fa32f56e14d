' Stand-in for the TabStrip ActiveX control (AxInterop.MSComctlLib), which needs COM and is not to
' be had here: a TabControl showing the Options dialog's three tabs, with the members frmOptions
' calls.
Namespace AxMSComctlLib
    Public Class AxTabStrip
        Inherits TabControl
        Implements ISupportInitialize

        ''' <summary>
        ''' Raised whenever the selected tab changes, by a click or by code.
        ''' </summary>
        Public Event ClickEvent As EventHandler

        Public Sub New()
            ' The tabs that the panels picOptions(0..2) belong to.
            For Each l_Caption As String In {"WAV file", "RTF file", "Speakers"}
                TabPages.Add(New Tab(l_Caption))
            Next
            Tabs = New Tabs(Me)
        End Sub

        ''' <summary>
        ''' Accepted and not read: Mono's AxHost.State carries no data.
        ''' </summary>
        Public Property OcxState As AxHost.State

        Public ReadOnly Property Tabs As Tabs

        Public Property SelectedItem As Tab
            Get
                Return CType(SelectedTab, Tab)
            End Get
            Set(ByVal Value As Tab)
                SelectedTab = Value
            End Set
        End Property

        Protected Overrides Sub OnSelectedIndexChanged(ByVal e As EventArgs)
            MyBase.OnSelectedIndexChanged(e)
            RaiseEvent ClickEvent(Me, e)
        End Sub

        ' The form moves one tab on Ctrl+Tab itself, so the control does not move as well.
        Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
            If e.KeyCode = Keys.Tab And e.Control Then
                Exit Sub
            End If
            MyBase.OnKeyDown(e)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class Tab
        Inherits TabPage

        Public Sub New(ByVal Caption As String)
            MyBase.New(Caption)
        End Sub

        ''' <summary>
        ''' The tab's place in the strip, counted from 1.
        ''' </summary>
        Public ReadOnly Property Index As Integer
            Get
                Return CType(Parent, TabControl).TabPages.IndexOf(Me) + 1
            End Get
        End Property
    End Class

    Public Class Tabs
        Private ReadOnly m_Owner As TabControl

        Public Sub New(ByVal Owner As TabControl)
            m_Owner = Owner
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return m_Owner.TabPages.Count
            End Get
        End Property

        ''' <summary>
        ''' Tabs are counted from 1.
        ''' </summary>
        Default Public ReadOnly Property Item(ByVal Index As Integer) As Tab
            Get
                Return CType(m_Owner.TabPages(Index - 1), Tab)
            End Get
        End Property
    End Class
End Namespace
