''' <summary>
''' A switch unit's view in the sequence window: it only shows what the sequence sets.
''' </summary>
Public Class MiniSP6T
    Inherits SwitchView

    Public Sub New()
        IsHitTestVisible = False
        openButtons(0).Visibility = Visibility.Collapsed
        openButtons(1).Visibility = Visibility.Collapsed
    End Sub

    Public Function SelectedPath1() As Integer
        Return ShownPath(1)
    End Function

    Public Function SelectedPath2() As Integer
        Return ShownPath(2)
    End Function

End Class
