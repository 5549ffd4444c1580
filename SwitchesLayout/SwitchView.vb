''' <summary>
''' Draws one switch unit: its SerialNumber text, then path 1 and path 2, each with ports 1 to 6
''' and a disconnect button. The Check and DisconnectAll members only change what is shown.
''' </summary>
Public Class SwitchView
    Inherits UserControl

    Private ReadOnly title As New TextBlock With {.FontWeight = FontWeights.Bold}
    Protected ReadOnly ports(1, 5) As RadioButton
    Protected ReadOnly openButtons(1) As Button

    Public Sub New()
        Dim panel As New StackPanel With {.Margin = New Thickness(10)}
        panel.Children.Add(title)
        For n As Integer = 0 To 1
            Dim row As New StackPanel With {.Orientation = Orientation.Horizontal, .Margin = New Thickness(0, 20, 0, 0)}
            row.Children.Add(New TextBlock With {.Text = "Path " & (n + 1), .Width = 60})
            For p As Integer = 0 To 5
                ports(n, p) = New RadioButton With {.Content = "Port " & (p + 1), .Margin = New Thickness(0, 0, 20, 0)}
                row.Children.Add(ports(n, p))
            Next
            openButtons(n) = New Button With {.Content = "Disconnect", .Padding = New Thickness(8, 0, 8, 0)}
            row.Children.Add(openButtons(n))
            panel.Children.Add(row)
        Next
        Content = panel
    End Sub

    Public Property SerialNumber As String
        Get
            Return title.Text
        End Get
        Set(ByVal value As String)
            title.Text = value
        End Set
    End Property

    ''' <summary>
    ''' Shows switch n (1 or 2) on port p, or open when p is 0.
    ''' </summary>
    Protected Sub ShowPath(ByVal n As Integer, ByVal p As Integer)
        For i As Integer = 1 To 6
            ports(n - 1, i - 1).IsChecked = (i = p)
        Next
    End Sub

    ''' <summary>
    ''' The port shown for switch n, 0 when it is open.
    ''' </summary>
    Protected Function ShownPath(ByVal n As Integer) As Integer
        For i As Integer = 1 To 6
            If ports(n - 1, i - 1).IsChecked Then Return i
        Next
        Return 0
    End Function

    Public Sub Check11()
        ShowPath(1, 1)
    End Sub
    Public Sub Check12()
        ShowPath(1, 2)
    End Sub
    Public Sub Check13()
        ShowPath(1, 3)
    End Sub
    Public Sub Check14()
        ShowPath(1, 4)
    End Sub
    Public Sub Check15()
        ShowPath(1, 5)
    End Sub
    Public Sub Check16()
        ShowPath(1, 6)
    End Sub
    Public Sub Check21()
        ShowPath(2, 1)
    End Sub
    Public Sub Check22()
        ShowPath(2, 2)
    End Sub
    Public Sub Check23()
        ShowPath(2, 3)
    End Sub
    Public Sub Check24()
        ShowPath(2, 4)
    End Sub
    Public Sub Check25()
        ShowPath(2, 5)
    End Sub
    Public Sub Check26()
        ShowPath(2, 6)
    End Sub
    Public Sub DisconnectAll1()
        ShowPath(1, 0)
    End Sub
    Public Sub DisconnectAll2()
        ShowPath(2, 0)
    End Sub

End Class
