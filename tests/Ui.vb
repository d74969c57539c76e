Imports System.IO
Imports System.Reflection
Imports System.Runtime.ExceptionServices
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' Helpers that let a test use the program as a user does.
Friend Module Ui
    ' Runs a test on a thread of its own, where My.Forms gives it a new default Form1, shown as the
    ' program shows it; no module is playing when it begins, as at the program's start.
    Sub Run(test As Action)
        Dim failure As Exception = Nothing
        Dim worker As New Thread(Sub()
                                     Try
                                         Form1.Show()
                                         test()
                                     Catch ex As Exception
                                         failure = ex
                                     Finally
                                         My.Forms.Form1 = Nothing
                                         isMod = False
                                     End Try
                                 End Sub)
        worker.SetApartmentState(ApartmentState.STA)
        worker.Start()
        worker.Join()
        If failure IsNot Nothing Then ExceptionDispatchInfo.Capture(failure).Throw()
    End Sub

    ' Does the action and clicks the button named buttonText on the dialog it opens; gives back
    ' that dialog, or Nothing where none opened.
    Function Answer(buttonText As String, action As Action) As Form
        Dim answered As Form = Nothing
        Dim clock As New Windows.Forms.Timer With {.Interval = 50}
        AddHandler clock.Tick, Sub()
                                   For Each dialog As Form In Application.OpenForms
                                       Dim button = FindButton(dialog, buttonText)
                                       If dialog IsNot Form1 AndAlso button IsNot Nothing Then
                                           clock.Stop()
                                           answered = dialog
                                           button.PerformClick()
                                           Exit For
                                       End If
                                   Next
                               End Sub
        clock.Start()
        action()
        clock.Dispose()
        Return answered
    End Function

    Private Function FindButton(parent As Control, text As String) As Button
        For Each child As Control In parent.Controls
            If TypeOf child Is Button AndAlso child.Text = text Then Return child
            Dim found = FindButton(child, text)
            If found IsNot Nothing Then Return found
        Next
        Return Nothing
    End Function

    ' The message of a message box, which Mono draws rather than holding in a control.
    Function MessageOf(box As Form) As String
        Return box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box)
    End Function

    ' A new folder holding an empty file at each relative path.
    Function NewFolder(ParamArray files As String()) As String
        Dim root = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        For Each file In files
            Directory.CreateDirectory(Path.GetDirectoryName(Path.Combine(root, file)))
            IO.File.WriteAllText(Path.Combine(root, file), "MThd")
        Next
        Return root
    End Function

    ' Adds the file through btnAddfile and its Open dialog.
    Sub AddFile(file As String)
        Form1.OpenFileDialog1.FileName = file
        Answer("Open", AddressOf Form1.btnAddfile.PerformClick)
    End Sub

    ' Raises a control's event as its own input handling does, through its protected On... method.
    Sub Raise(target As Control, onEvent As String, e As EventArgs)
        Try
            target.GetType().GetMethod(onEvent, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, {e})
        Catch ex As TargetInvocationException
            ExceptionDispatchInfo.Capture(ex.InnerException).Throw()
        End Try
    End Sub
End Module
