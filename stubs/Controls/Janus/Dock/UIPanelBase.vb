' Stands in for Janus.Windows.UI.Dock.UIPanelBase: what a single panel and a panel group share
' (the Id the manager's layout refers to, the Closed state).
Imports System.ComponentModel

Namespace Janus.Windows.UI.Dock

    Public Class UIPanelBase
        Inherits Panel
        Implements ISupportInitialize

        Private mClosed As Boolean

        ''' <summary>Raised when Closed changes, so that a group can show or hide the panel's header.</summary>
        Public Event ClosedChanged As EventHandler

        Public Property Id As Guid

        <Browsable(True)>
        Public Overrides Property Text As String
            Get
                Return MyBase.Text
            End Get
            Set(ByVal value As String)
                MyBase.Text = value
            End Set
        End Property

        ''' <summary>A closed panel is not shown; in a group its header disappears too.</summary>
        Public Property Closed As Boolean
            Get
                Return mClosed
            End Get
            Set(ByVal value As Boolean)
                If mClosed = value Then Return
                mClosed = value
                If TypeOf Parent Is UIPanelGroup Then
                    RaiseEvent ClosedChanged(Me, EventArgs.Empty)
                Else
                    Visible = Not value
                End If
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
