''' <summary>
''' Switch units connected through the stand-in, the program's folder under the documents folder
''' (a temporary one, set by tests/run), the program run from its command line, and message boxes
''' answered as a user would.
''' </summary>
Friend Module TestSupport

    Friend ReadOnly ProgramFolder As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), "Agilent U1816x")

    Friend ReadOnly TwoUnits() As String = {"U1816A, MY001, 2A8D, A018, 1.02", "U1816C, MY002, 957, A018, 1.03"}

    ''' <summary>
    ''' Connects the units, each "product, serial, vendor ID, product ID, revision", with their
    ''' switches open and no cycles counted.
    ''' </summary>
    Friend Sub ConnectUnits(ParamArray units() As String)
        Dim folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(folder)
        File.WriteAllLines(Path.Combine(folder, "units.txt"), units)
        Environment.SetEnvironmentVariable("HID_STUB_UNITS", Path.Combine(folder, "units.txt"))
        Environment.SetEnvironmentVariable("HID_STUB_STATE", folder)
    End Sub

    ''' <summary>
    ''' A connection window that gets the units' replies, as U1816x_SFP connects itself.
    ''' </summary>
    Friend Function ConnectedWindow() As Connect_To_U1810x
        Dim window As New Connect_To_U1810x
        Dim handle As IntPtr = window.Handle
        ConnectToHID(window)
        Return window
    End Function

    ''' <summary>
    ''' Runs EvleVia.exe with the command line and returns what it wrote to QueryData.txt, without
    ''' the zero fill of a reply and the last line end.
    ''' </summary>
    Friend Function RunCommandLine(ByVal commandLine As String) As String
        Dim queryData As String = Path.Combine(ProgramFolder, "QueryData.txt")
        File.Delete(queryData)
        Dim start As New ProcessStartInfo("mono", """" & Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "EvleVia.exe") & """ " & commandLine) With {.UseShellExecute = False}
        Using run As Process = Process.Start(start)
            If Not run.WaitForExit(30000) Then run.Kill()
        End Using
        Return File.ReadAllText(queryData).TrimEnd(ControlChars.Cr, ControlChars.Lf, ControlChars.NullChar)
    End Function

    ''' <summary>
    ''' Runs action and answers the message box that it shows. Returns the box's text, or Nothing
    ''' when none showed.
    ''' </summary>
    Friend Function AnswerMessageBox(ByVal action As Action, ByVal answer As DialogResult) As String
        Dim text As String = Nothing
        Dim watch As New Timer With {.Interval = 50}
        AddHandler watch.Tick,
            Sub()
                For Each box As Form In Application.OpenForms.Cast(Of Form)().ToArray()
                    If box.GetType().Name = "MessageBoxForm" Then
                        ' Mono's message box keeps its text in this field.
                        text = CStr(box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box))
                        box.DialogResult = answer
                    End If
                Next
            End Sub
        watch.Start()
        Try
            action()
        Finally
            watch.Dispose()
        End Try
        Return text
    End Function

End Module
