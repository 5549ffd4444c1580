''' <summary>
''' Shows the driver call log text file from the user's Documents folder and lets the user empty it.
''' Unless Simulation is set, loading sets U1816x_SFP.IgnoreInterupt to 1, and closing sets it back
''' to 0 and refreshes the owning U1816x_SFP page, so the form must be shown with that form as
''' owner.
''' </summary>
Public Class DriverCallLog


   Private Sub DriverCallLog_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
      If Not (Simulation) Then
         U1816x_SFP.IgnoreInterupt = 1    'set 1 to indicate that now the calling functions are ignored
      End If

      Dim Line As Integer
      FileName = System.Environment.GetFolderPath(System.Environment.SpecialFolder.MyDocuments) & "\Agilent U1816x\DriverCallLog.txt"
      If System.IO.File.Exists(FileName) = True Then
         Dim arrstr() As String
         arrstr = System.IO.File.ReadAllLines(FileName)
         For Line = 0 To arrstr.Length - 1
            ' ReadAllLines strips line endings, so each line gets a line feed added back as it is
            ' appended.
            RichTextBox1.AppendText(arrstr(Line) + ControlChars.Lf)
         Next
      Else
         'If the file does not exist then exit the routine.
         Exit Sub
      End If

   End Sub


   Private Sub Clear_Log_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Clear_Log.Click
      FileName = System.Environment.GetFolderPath(System.Environment.SpecialFolder.MyDocuments) & "\Agilent U1816x\DriverCallLog.txt"
      If System.IO.File.Exists(FileName) = True Then
         RichTextBox1.Clear()
         ' Opening the file for Output truncates it to zero length, and closing channel 5 at once
         ' leaves the log empty.
         FileOpen(5, FileName, OpenMode.Output)
         FileClose(5)
      End If
   End Sub


   Private Sub Close_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Close_Button.Click
      Me.Close()
   End Sub


   Private Sub DriverCallLog_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
      CloseTxt("DriverCallLog.txt")
      If Not (Simulation) Then
         U1816x_SFP.IgnoreInterupt = 0    'set 0 to indicate that now the calling functions are monitored and collected
         Call CType(Owner, U1816x_SFP).PageRefresh()
      End If
   End Sub


End Class
