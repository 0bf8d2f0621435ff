Imports System.Diagnostics
Imports System.Net
Imports System.Net.Sockets

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' What the tests share: a fresh settings store, the recorder stand-in on loopback, and waits that
''' keep the message loop running so the control's events arrive.
''' </summary>
Friend Module TestHost

    Public ReadOnly Property Settings As PolygonRemote.My.MySettings
        Get
            Return PolygonRemote.My.Settings
        End Get
    End Property

    ''' <summary>
    ''' The program's product name, under which it keeps its settings (Application.ProductName
    ''' names the calling assembly here, where there is no entry assembly).
    ''' </summary>
    Public ReadOnly App As String = Reflection.CustomAttributeExtensions.GetCustomAttribute(Of Reflection.AssemblyProductAttribute)(GetType(PolygonRemote.frmMain).Assembly).Product

    Public Sub ResetSettings()
        Try
            DeleteSetting(App)
        Catch ex As ArgumentException
        End Try
        Settings.Reset()
        Settings.TotalUses = 1
    End Sub

    Public Sub SetHost(ByVal slot As Integer, ByVal value As String)
        SaveSetting(App, "Settings", "MultiHostF" & slot, value)
    End Sub

    Public Sub SetOption(ByVal key As String, ByVal value As Object)
        SaveSetting(App, "Settings", key, value.ToString())
    End Sub

    ''' <summary>Keeps the message loop running until the condition holds or the time is up.</summary>
    Public Function WaitFor(ByVal condition As Func(Of Boolean), Optional ByVal seconds As Double = 10) As Boolean
        Dim deadline As Date = Date.Now.AddSeconds(seconds)
        Do Until condition() OrElse Date.Now > deadline
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
        Return condition()
    End Function

    ''' <summary>
    ''' Runs the action from the message loop once a form of type T (that also meets the condition, if
    ''' given) is open, as a modal dialog or a message box is.
    ''' </summary>
    Public Sub WhenOpen(Of T As Form)(ByVal action As Action(Of T), Optional ByVal condition As Func(Of Form, Boolean) = Nothing)
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick, Sub()
                                   For Each f As Form In Application.OpenForms
                                       If TypeOf f Is T AndAlso f.Visible AndAlso (condition Is Nothing OrElse condition(f)) Then
                                           timer.Stop()
                                           action(DirectCast(f, T))
                                           Exit For
                                       End If
                                   Next
                               End Sub
        timer.Start()
    End Sub

    ''' <summary>
    ''' Runs the action on the next message box (under Mono a form of the internal type MessageBoxForm),
    ''' then closes it, and again on each tick until its handle is gone: a close that comes while the box
    ''' is still being shown is lost.
    ''' </summary>
    Public Sub WhenMessageBox(ByVal action As Action(Of Form))
        WhenOpen(Of Form)(Sub(f)
                              action(f)
                              Dim timer As New Timer With {.Interval = 50}
                              AddHandler timer.Tick, Sub()
                                                         If f.IsHandleCreated Then f.Close() Else timer.Stop()
                                                     End Sub
                              f.Close()
                              timer.Start()
                          End Sub, Function(f) f.GetType().Name = "MessageBoxForm")
    End Sub

    Public Sub CloseAll()
        For Each f As Form In New List(Of Form)(Application.OpenForms.Cast(Of Form))
            f.Dispose()
        Next
    End Sub
End Module

''' <summary>Base of the test classes: each test starts from fresh settings and leaves no form open.</summary>
Public MustInherit Class ProgramTest
    Implements IDisposable

    Protected Sub New()
        ResetSettings()
    End Sub

    Public Overridable Sub Dispose() Implements IDisposable.Dispose
        CloseAll()
    End Sub
End Class

''' <summary>The recorder stand-in, started on a free loopback port; its output lines are kept.</summary>
Public Class Recorder
    Implements IDisposable

    Public ReadOnly Port As Integer
    Public ReadOnly Lines As New List(Of String)
    Private ReadOnly m_Process As Process

    Public Sub New(ByVal ParamArray args() As String)
        Dim probe As New TcpListener(IPAddress.Loopback, 0)
        probe.Start()
        Port = DirectCast(probe.LocalEndpoint, IPEndPoint).Port
        probe.Stop()
        Dim exe As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Recorder.exe")
        Dim info As New ProcessStartInfo("mono", """" & exe & """ --port " & Port & " " & String.Join(" ", args))
        info.UseShellExecute = False
        info.RedirectStandardInput = True
        info.RedirectStandardOutput = True
        m_Process = Process.Start(info)
        AddHandler m_Process.OutputDataReceived, Sub(s, e)
                                                     If e.Data IsNot Nothing Then SyncLock Lines : Lines.Add(e.Data) : End SyncLock
                                                 End Sub
        m_Process.BeginOutputReadLine()
        WaitFor(Function() Said("listening"))
    End Sub

    Public ReadOnly Property Address As String
        Get
            Return "127.0.0.1:" & Port
        End Get
    End Property

    Public Function Said(ByVal text As String) As Boolean
        Return Count(text) > 0
    End Function

    ''' <summary>How many of the lines printed so far hold the text.</summary>
    Public Function Count(ByVal text As String) As Integer
        SyncLock Lines
            Return Lines.FindAll(Function(l) l.Contains(text)).Count
        End SyncLock
    End Function

    Public Sub Command(ByVal line As String)
        m_Process.StandardInput.WriteLine(line)
        m_Process.StandardInput.Flush()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If Not m_Process.HasExited Then m_Process.Kill()
        m_Process.Dispose()
    End Sub
End Class
