' Stand-in for the Windows CE device's soft input panel, Microsoft.WindowsCE.Forms.InputPanel,
' which this machine lacks. It draws no keyboard: it keeps only the members that frmMain uses.
Namespace Global.Microsoft.WindowsCE.Forms
    Public Class InputPanel
        Private bEnabled As Boolean = False

        Public Event EnabledChanged As EventHandler

        Public Property Enabled() As Boolean
            Get
                Return bEnabled
            End Get
            Set(ByVal value As Boolean)
                If value <> bEnabled Then
                    bEnabled = value
                    RaiseEvent EnabledChanged(Me, EventArgs.Empty)
                End If
            End Set
        End Property

        ' The panel's rectangle at the foot of the device's 240x268 screen.
        Public ReadOnly Property Bounds() As Rectangle
            Get
                Return New Rectangle(0, 188, 240, 80)
            End Get
        End Property
    End Class
End Namespace
