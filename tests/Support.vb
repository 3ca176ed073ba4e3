Imports System.Collections.Concurrent
Imports System.IO
Imports System.Threading
Imports System.Windows.Forms

<Assembly: Xunit.CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs the tests' window code on one thread, as the program runs it, and pumps its messages.
''' </summary>
Public Module Ui
    Private ReadOnly Work As New BlockingCollection(Of Action)
    Private ReadOnly UiThread As Thread = StartThread()

    Private Function StartThread() As Thread
        Dim t As New Thread(Sub()
                                For Each a As Action In Work.GetConsumingEnumerable()
                                    a()
                                Next
                            End Sub)
        t.IsBackground = True
        t.SetApartmentState(ApartmentState.STA)
        t.Start()
        Return t
    End Function

    Public Sub Run(ByVal Body As Action)
        Dim Failure As Exception = Nothing
        Dim Finished As New ManualResetEventSlim
        Work.Add(Sub()
                     Try
                         Body()
                     Catch ex As Exception
                         Failure = ex
                     Finally
                         Finished.Set()
                     End Try
                 End Sub)
        Finished.Wait()
        If Failure IsNot Nothing Then Throw New Exception("On the UI thread: " & Failure.Message, Failure)
    End Sub

    ''' <summary>Closes the windows an earlier test left open (call it on the UI thread).</summary>
    Public Sub CloseAll()
        For Each Open As Form In Application.OpenForms.Cast(Of Form).ToList()
            Open.Close()
            Open.Dispose()
        Next
    End Sub

    Private Snapshot As Dictionary(Of Reflection.FieldInfo, Object)

    ''' <summary>
    ''' Puts the program's shared state (Module1) back as it is when the program starts, as a new
    ''' run of the program has it (an earlier test's base or gauge must not carry over).
    ''' </summary>
    Public Sub FreshProgram()
        Dim Fields = GetType(Wireless_Interface.Module1).GetFields(Reflection.BindingFlags.Public Or Reflection.BindingFlags.Static).Where(Function(f) Not f.IsLiteral)
        If Snapshot Is Nothing Then
            Snapshot = Fields.ToDictionary(Function(f) f, Function(f) Copy(f.GetValue(Nothing)))
        Else
            For Each Field In Fields
                Field.SetValue(Nothing, Copy(Snapshot(Field)))
            Next
        End If
    End Sub

    Private Function Copy(ByVal Value As Object) As Object
        If TypeOf Value Is List(Of Byte) Then Return New List(Of Byte)(CType(Value, List(Of Byte)))
        If TypeOf Value Is ICloneable AndAlso Not TypeOf Value Is String Then Return CType(Value, ICloneable).Clone()
        Return Value
    End Function

    ''' <summary>The main window as the program has it: the default instance, shown (Load finds the base).</summary>
    Public Function StartMainWindow() As Wireless_Interface.frmSearch
        CloseAll()
        FreshProgram()
        Dim Main As Wireless_Interface.frmSearch = Wireless_Interface.My.MyProject.Forms.frmSearch
        Main.Show()
        Return Main
    End Function

    ''' <summary>Runs Body on the UI thread with the main window open and its message boxes answered, then closes it.</summary>
    Public Sub OnMainWindow(ByVal Body As Action(Of Wireless_Interface.frmSearch, Dialogs), Optional ByVal Reply As DialogResult = DialogResult.OK)
        Run(Sub()
                Using Boxes As New Dialogs(Reply)
                    Dim Main = StartMainWindow()
                    Try
                        Body(Main, Boxes)
                    Finally
                        If Not Main.IsDisposed Then Main.Close()
                    End Try
                End Using
            End Sub)
    End Sub

    ''' <summary>Lets timers and repaints run for a while (call it on the UI thread).</summary>
    Public Sub Pump(ByVal Milliseconds As Integer)
        Dim Until As Date = Date.Now.AddMilliseconds(Milliseconds)
        While Date.Now < Until
            Application.DoEvents()
            Thread.Sleep(20)
        End While
    End Sub

    ''' <summary>Waits, pumping, until the condition holds or the time is up.</summary>
    Public Function PumpUntil(ByVal Condition As Func(Of Boolean), ByVal Milliseconds As Integer) As Boolean
        Dim Until As Date = Date.Now.AddMilliseconds(Milliseconds)
        While Date.Now < Until
            If Condition() Then Return True
            Application.DoEvents()
            Thread.Sleep(20)
        End While
        Return Condition()
    End Function
End Module

''' <summary>
''' Answers the program's message boxes while it is in use (a test never waits on one) and keeps
''' their captions and texts. Create and dispose it on the UI thread.
''' </summary>
Public Class Dialogs
    Implements IDisposable
    Private WithEvents Ticker As New System.Windows.Forms.Timer With {.Interval = 50}
    Public ReadOnly Shown As New List(Of String)
    Public Answer As Func(Of String, DialogResult)

    Public Sub New(Optional ByVal Reply As DialogResult = DialogResult.OK)
        Answer = Function(Text) Reply
        Ticker.Start()
    End Sub

    Private Sub Ticker_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Ticker.Tick
        For Each Box As Form In Application.OpenForms
            If Box.Modal AndAlso Box.GetType().FullName.Contains("MessageBox") Then
                Dim Field = Box.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                Dim Text As String = Box.Text & ": " & CStr(Field.GetValue(Box))
                Shown.Add(Text)
                Box.DialogResult = Answer(Text)
                Exit For
            End If
        Next
    End Sub

    Public Function Saw(ByVal Part As String) As Boolean
        Return Shown.Exists(Function(s) s.Contains(Part))
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Ticker.Stop()
        Ticker.Dispose()
    End Sub
End Class

''' <summary>
''' The stand-in base station (stubs/BaseStation) on the far end of a socat cable whose near end
''' is COM3 in a fresh working folder, which the test process moves into.
''' </summary>
Public Class BaseStandIn
    Implements IDisposable
    Public ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "wi-" & Guid.NewGuid().ToString("N"))
    Private ReadOnly Cable As Process
    Private Device As Process
    Private ReadOnly OldFolder As String = Directory.GetCurrentDirectory()

    Public Sub New(ByVal Kind As String)
        Directory.CreateDirectory(Folder)
        Cable = Process.Start(New ProcessStartInfo("socat", "pty,raw,echo=0,link=" & Path.Combine(Folder, "COM3") & " pty,raw,echo=0,link=" & Path.Combine(Folder, "base-tty")) With {.UseShellExecute = False})
        WaitFor(Function() File.Exists(Path.Combine(Folder, "COM3")) AndAlso File.Exists(Path.Combine(Folder, "base-tty")))
        Directory.SetCurrentDirectory(Folder)
        If Kind IsNot Nothing Then StartDevice(Kind)
    End Sub

    ''' <summary>Starts the stand-in base on the cable (the constructor does, unless Kind is Nothing).</summary>
    Public Sub StartDevice(ByVal Kind As String)
        Dim Exe As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "BaseStation.exe")
        Device = Process.Start(New ProcessStartInfo("mono", """" & Exe & """ --port base-tty --kind " & Kind & " --log base.log --control control") With {.UseShellExecute = False, .WorkingDirectory = Folder, .RedirectStandardOutput = True})
        Device.BeginOutputReadLine()
        WaitFor(Function() Log.Contains("started"))
    End Sub

    ''' <summary>Everything the stand-in logged so far.</summary>
    Public Function Log() As String
        Dim LogFile As String = Path.Combine(Folder, "base.log")
        If Not File.Exists(LogFile) Then Return String.Empty
        Using Reader As New StreamReader(New FileStream(LogFile, FileMode.Open, FileAccess.Read, FileShare.ReadWrite))
            Return Reader.ReadToEnd()
        End Using
    End Function

    ''' <summary>An operator command (see the stand-in's help), e.g. "press L01234"; waits until it is run.</summary>
    Public Sub Operate(ByVal Command As String)
        Dim Before As Integer = Log.Length
        File.AppendAllText(Path.Combine(Folder, "control"), Command & vbLf)
        WaitFor(Function() Log.Length > Before AndAlso Log.Substring(Before).Contains(Command))
        Thread.Sleep(300)
    End Sub

    Public Shared Sub WaitFor(ByVal Condition As Func(Of Boolean), Optional ByVal Milliseconds As Integer = 15000)
        Dim Until As Date = Date.Now.AddMilliseconds(Milliseconds)
        While Not Condition()
            If Date.Now > Until Then Throw New TimeoutException("The stand-in base did not get ready")
            Thread.Sleep(50)
        End While
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Directory.SetCurrentDirectory(OldFolder)
        For Each p As Process In {Device, Cable}
            If p Is Nothing Then Continue For
            Try
                If Not p.HasExited Then p.Kill()
            Catch
            End Try
        Next
    End Sub
End Class
