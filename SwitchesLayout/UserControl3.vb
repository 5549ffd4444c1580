''' <summary>
''' A switch unit's view on the main panel. A click on port p of switch n shows it and raises
''' Path&lt;n&gt;&lt;p&gt;; a click on a disconnect button shows that switch open and raises Disconnect1 or
''' Disconnect2. The sender is this control, so the handler can read SerialNumber.
''' </summary>
Public Class UserControl3
    Inherits SwitchView

    Public Event Path11 As EventHandler
    Public Event Path12 As EventHandler
    Public Event Path13 As EventHandler
    Public Event Path14 As EventHandler
    Public Event Path15 As EventHandler
    Public Event Path16 As EventHandler
    Public Event Path21 As EventHandler
    Public Event Path22 As EventHandler
    Public Event Path23 As EventHandler
    Public Event Path24 As EventHandler
    Public Event Path25 As EventHandler
    Public Event Path26 As EventHandler
    Public Event Disconnect1 As EventHandler
    Public Event Disconnect2 As EventHandler

    Public Sub New()
        For n As Integer = 1 To 2
            For p As Integer = 0 To 6
                Dim switchNo As Integer = n
                Dim portNo As Integer = p
                Dim clicked As Primitives.ButtonBase = If(p = 0, CType(openButtons(n - 1), Primitives.ButtonBase), ports(n - 1, p - 1))
                AddHandler clicked.Click, Sub() PortClicked(switchNo, portNo)
            Next
        Next
    End Sub

    Private Sub PortClicked(ByVal n As Integer, ByVal p As Integer)
        ShowPath(n, p)
        Select Case n * 10 + p
            Case 10 : RaiseEvent Disconnect1(Me, EventArgs.Empty)
            Case 11 : RaiseEvent Path11(Me, EventArgs.Empty)
            Case 12 : RaiseEvent Path12(Me, EventArgs.Empty)
            Case 13 : RaiseEvent Path13(Me, EventArgs.Empty)
            Case 14 : RaiseEvent Path14(Me, EventArgs.Empty)
            Case 15 : RaiseEvent Path15(Me, EventArgs.Empty)
            Case 16 : RaiseEvent Path16(Me, EventArgs.Empty)
            Case 20 : RaiseEvent Disconnect2(Me, EventArgs.Empty)
            Case 21 : RaiseEvent Path21(Me, EventArgs.Empty)
            Case 22 : RaiseEvent Path22(Me, EventArgs.Empty)
            Case 23 : RaiseEvent Path23(Me, EventArgs.Empty)
            Case 24 : RaiseEvent Path24(Me, EventArgs.Empty)
            Case 25 : RaiseEvent Path25(Me, EventArgs.Empty)
            Case 26 : RaiseEvent Path26(Me, EventArgs.Empty)
        End Select
    End Sub

End Class
