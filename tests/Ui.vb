Imports System.Collections.Concurrent
Imports System.Reflection
Imports System.Runtime.ExceptionServices
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs the tests' steps on one thread that owns every form, as the program's own UI thread does,
''' and drives the forms the way a user's input reaches them.
''' </summary>
Friend Module Ui

    Private ReadOnly Jobs As New BlockingCollection(Of Action)()
    Private ReadOnly Worker As Thread = StartWorker()

    Private Function StartWorker() As Thread
        Dim Started As New Thread(Sub()
                                      For Each Job In Jobs.GetConsumingEnumerable()
                                          Job()
                                      Next
                                  End Sub) With {.IsBackground = True}
        Started.SetApartmentState(ApartmentState.STA)
        Started.Start()
        Return Started
    End Function

    Public Sub Run(Steps As Action)
        Dim Failure As ExceptionDispatchInfo = Nothing
        Using Done As New ManualResetEventSlim()
            Jobs.Add(Sub()
                         Try
                             Steps()
                         Catch ex As Exception
                             Failure = ExceptionDispatchInfo.Capture(ex)
                         End Try
                         Done.Set()
                     End Sub)
            Done.Wait()
        End Using
        If Failure IsNot Nothing Then Failure.Throw()
    End Sub

    ''' <summary>
    ''' Pumps the message loop until Condition holds, for at most 30 seconds.
    ''' </summary>
    Public Sub WaitFor(Condition As Func(Of Boolean))
        Dim Limit As Date = Date.Now.AddSeconds(30)
        While Not Condition() AndAlso Date.Now < Limit
            Application.DoEvents()
            Thread.Sleep(10)
        End While
        Assert.True(Condition())
    End Sub

    ''' <summary>
    ''' Raises a control's event through its protected On... method, as the control does on input.
    ''' </summary>
    Public Sub Raise(Target As Control, OnMethod As String, Args As EventArgs)
        Target.GetType().GetMethod(OnMethod, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Target, {Args})
    End Sub

    ''' <summary>
    ''' Clicks the middle of Target with the X server's mouse (through xdotool), so that the click
    ''' goes to whichever window is on top there, as a user's click does.
    ''' </summary>
    Public Sub Click(Target As Control)
        Dim Middle As Drawing.Point = Target.PointToScreen(New Drawing.Point(Target.Width \ 2, Target.Height \ 2))
        Diagnostics.Process.Start("xdotool", String.Format("mousemove {0} {1} click 1", Middle.X, Middle.Y)).WaitForExit()
    End Sub

    ''' <summary>
    ''' Once the next modal window titled Title opens, hands it to Answer; disposing the returned
    ''' timer stops the watch.
    ''' </summary>
    Public Function WhenModalOpens(Title As String, Answer As Action(Of Form)) As IDisposable
        Dim Poll As New Windows.Forms.Timer With {.Interval = 100}
        AddHandler Poll.Tick, Sub()
                                  Dim Opened As Form = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.Visible AndAlso f.Modal AndAlso f.Text = Title)
                                  If Opened Is Nothing Then Return
                                  Poll.Dispose()
                                  Answer(Opened)
                              End Sub
        Poll.Start()
        Return Poll
    End Function

    ''' <summary>
    ''' Answers the next Save As dialog with FileName, as a user typing it and pressing Save.
    ''' </summary>
    Public Sub SaveAs(FileName As String)
        WhenModalOpens("Save As", Sub(Dialog)
                                      Dim Caption As Label = Dialog.Controls.OfType(Of Label)().First(Function(l) l.Text = "File name:")
                                      Dialog.Controls.OfType(Of ComboBox)().OrderBy(Function(c) Math.Abs(c.Top - Caption.Top)).First().Text = FileName
                                      Dialog.Controls.OfType(Of Button)().First(Function(b) b.Text = "Save").PerformClick()
                                  End Sub)
    End Sub

    ''' <summary>
    ''' A new empty folder of the test's own.
    ''' </summary>
    Public Function NewFolder() As String
        Dim Folder As String = Path.Combine(Path.GetTempPath(), "dravirix-tests", Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Folder)
        Return Folder
    End Function

    Public Function WriteFile(FilePath As String, Length As Integer) As String
        Directory.CreateDirectory(Path.GetDirectoryName(FilePath))
        File.WriteAllBytes(FilePath, New Byte(Length - 1) {})
        Return FilePath
    End Function

End Module
