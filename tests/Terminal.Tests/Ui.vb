Imports System.IO
Imports System.Reflection
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives the program's windows as a user would: each test body runs on a window thread of its
''' own, controls are reached by their names, and modal dialogs are answered as they open.
''' </summary>
Public Module Ui

    Public ReadOnly SettingsPath As String = Path.Combine(Path.GetDirectoryName(Application.ExecutablePath), "settings.ini")

    Public Sub RunOnUiThread(ByVal body As Action)
        Dim failure As Exception = Nothing
        Dim thread As New Thread(Sub()
                                     Try
                                         body()
                                     Catch ex As Exception
                                         failure = ex
                                     End Try
                                 End Sub)
        thread.SetApartmentState(ApartmentState.STA)
        thread.Start()
        thread.Join()
        If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
    End Sub

    ''' <summary>
    ''' Starts the main window as the program does, with the shared application settings at their
    ''' defaults and, unless it is kept, no settings.ini.
    ''' </summary>
    Public Function StartMainWindow(Optional ByVal keepSettingsFile As Boolean = False) As Terminal.frmMain
        If Not keepSettingsFile AndAlso File.Exists(SettingsPath) Then File.Delete(SettingsPath)
        Dim defaults As New Terminal.Settings()
        defaults.AutoClearLog = False
        defaults.DisplayTime = False
        defaults.OverlayLabels = False
        For i As Integer = 1 To 8
            CallByName(defaults, "Command" & i, CallType.Set, "")
            CallByName(defaults, "CommandLabel" & i, CallType.Set, "")
        Next
        Dim window As New Terminal.frmMain()
        window.Show()
        Pump()
        Return window
    End Function

    ''' <summary>
    ''' A private member of the form or control (a designer field, a field or a property).
    ''' </summary>
    Public Function Member(Of T)(ByVal owner As Object, ByVal name As String) As T
        Dim flags As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public
        Dim type As Type = owner.GetType()
        While type IsNot Nothing
            Dim prop As PropertyInfo = type.GetProperty(name, flags Or BindingFlags.DeclaredOnly)
            If prop IsNot Nothing Then Return CType(prop.GetValue(owner, Nothing), T)
            Dim field As FieldInfo = type.GetField(name, flags Or BindingFlags.DeclaredOnly)
            If field IsNot Nothing Then Return CType(field.GetValue(owner), T)
            type = type.BaseType
        End While
        Throw New MissingMemberException(owner.GetType().Name, name)
    End Function

    Public Sub CallProtected(ByVal owner As Object, ByVal name As String, ByVal e As EventArgs)
        Dim method As MethodInfo = owner.GetType().GetMethod(name, BindingFlags.Instance Or BindingFlags.NonPublic, Nothing, New Type() {e.GetType()}, Nothing)
        method.Invoke(owner, New Object() {e})
    End Sub

    Public Sub Pump(Optional ByVal milliseconds As Integer = 50)
        Dim until As DateTime = DateTime.Now.AddMilliseconds(milliseconds)
        Do
            Application.DoEvents()
            Thread.Sleep(5)
        Loop While DateTime.Now < until
    End Sub

    Public Function WaitFor(ByVal condition As Func(Of Boolean), Optional ByVal milliseconds As Integer = 3000) As Boolean
        Dim until As DateTime = DateTime.Now.AddMilliseconds(milliseconds)
        While Not condition()
            If DateTime.Now > until Then Return False
            Application.DoEvents()
            Thread.Sleep(5)
        End While
        Return True
    End Function

    ''' <summary>
    ''' Runs answer on the next window that opens and matches, from within its modal loop.
    ''' </summary>
    Public Sub AnswerNext(ByVal matches As Func(Of Form, Boolean), ByVal answer As Action(Of Form))
        Dim timer As New System.Windows.Forms.Timer()
        timer.Interval = 50
        AddHandler timer.Tick, Sub()
                                   For Each open As Form In Application.OpenForms
                                       If open.Visible AndAlso matches(open) Then
                                           timer.Stop()
                                           answer(open)
                                           Return
                                       End If
                                   Next
                               End Sub
        timer.Start()
    End Sub

    ''' <summary>
    ''' Closes the next message box and hands back its caption and text.
    ''' </summary>
    Public Function AnswerMessageBox() As Func(Of String)
        Dim shown As String = Nothing
        AnswerNext(Function(f) f.GetType().Name = "MessageBoxForm",
                   Sub(f)
                       shown = f.Text
                       For Each field As FieldInfo In f.GetType().GetFields(BindingFlags.Instance Or BindingFlags.NonPublic)
                           If field.FieldType Is GetType(String) Then shown &= "|" & CStr(field.GetValue(f))
                       Next
                       f.Close()
                   End Sub)
        Return Function() shown
    End Function

    ''' <summary>
    ''' Types a path into the next file dialog's name box and presses its Save or Open button.
    ''' </summary>
    Public Sub AnswerFileDialog(ByVal fileName As String)
        AnswerNext(Function(f) f.GetType().Name = "DialogForm",
                   Sub(f)
                       AllControls(f).OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown AndAlso c.GetType() Is GetType(ComboBox)).Text = fileName
                       AllControls(f).OfType(Of Button)().First(Function(b) b.Text = "Save" OrElse b.Text = "Open").PerformClick()
                   End Sub)
    End Sub

    Public Function AllControls(ByVal parent As Control) As IEnumerable(Of Control)
        Return parent.Controls.Cast(Of Control)().SelectMany(Function(c) New Control() {c}.Concat(AllControls(c)))
    End Function

    ''' <summary>
    ''' The serial device stand-in: a loopback pty at a path of its own, for as long as it is held.
    ''' </summary>
    Public Class Loopback
        Implements IDisposable

        Public ReadOnly PortName As String = Path.Combine(Path.GetTempPath(), "ttyLoop" & Guid.NewGuid().ToString("N"))
        Private ReadOnly device As Process

        Public Sub New()
            Dim folder As New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
            While Not File.Exists(Path.Combine(folder.FullName, "stubs", "loopback.sh"))
                folder = folder.Parent
            End While
            device = Process.Start(New ProcessStartInfo(Path.Combine(folder.FullName, "stubs", "loopback.sh"), PortName) With {.UseShellExecute = False})
            Dim until As DateTime = DateTime.Now.AddSeconds(5)
            While Not File.Exists(PortName) AndAlso DateTime.Now < until
                Thread.Sleep(20)
            End While
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            device.Kill()
            device.WaitForExit()
        End Sub
    End Class

    ''' <summary>
    ''' A path in a fresh folder, so that no dialog asks to replace a file.
    ''' </summary>
    Public Function NewFileName(ByVal extension As String) As String
        Dim folder As String = Path.Combine(Path.GetTempPath(), "terminal-tests", Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        Return Path.Combine(folder, "saved" & extension)
    End Function

    ''' <summary>
    ''' Starts the main window with its port set to the loopback.
    ''' </summary>
    Public Function StartOnLoopback(ByVal loopback As Loopback) As Terminal.frmMain
        Dim window As Terminal.frmMain = StartMainWindow()
        Port(window).PortName = loopback.PortName
        Return window
    End Function

    Public Function Port(ByVal window As Terminal.frmMain) As System.IO.Ports.SerialPort
        Return Member(Of System.IO.Ports.SerialPort)(Member(Of Object)(window, "comm"), "port")
    End Function

    Public Function Packets(ByVal window As Terminal.frmMain) As List(Of String)
        Dim history As Terminal.SerialDataListBox = Member(Of Terminal.SerialDataListBox)(window, "sdlHistory")
        Return history.Items.Select(Function(p) If(p.Direction = Terminal.DataDirection.Transmit, "TX: ", "RX: ") & Terminal.Utils.GetDataString(p.Data)).ToList()
    End Function

End Module
