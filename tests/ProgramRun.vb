Imports System.IO
Imports System.Reflection

''' <summary>
''' One start of a program as a user's double-click makes it: in an AppDomain of its own, based
''' at a copy of the sample DVD with the built program laid in, so each run has the program's
''' module state new, as a new process would. Message boxes are recorded and closed.
''' </summary>
Public Class ProgramRun
    Inherits MarshalByRefObject

    Private Shared ReadOnly SeededRegistry As String = Environment.GetEnvironmentVariable("MONO_REGISTRY_PATH")
    Private ReadOnly Shown As New List(Of String)
    Private MainForm As Form

    ''' <summary>From here on, on this thread, message boxes are recorded and closed.</summary>
    Public Sub New()
        Dim closer As New Timer With {.Interval = 100}
        AddHandler closer.Tick, AddressOf CloseMessageBoxes
        closer.Start()
    End Sub

    ''' <summary>A new DVD copy; prepare may change its files before the program starts.</summary>
    Public Shared Function Create(Optional prepare As Action(Of String) = Nothing) As ProgramRun
        Dim here = AppDomain.CurrentDomain.BaseDirectory
        Dim top = here
        While Not Directory.Exists(Path.Combine(top, "stubs", "dvd"))
            top = Path.GetDirectoryName(top.TrimEnd(Path.DirectorySeparatorChar))
        End While
        Dim dvd = Path.Combine(Path.GetTempPath(), "dvd-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dvd)
        Process.Start("cp", "-r """ & Path.Combine(top, "stubs", "dvd") & "/."" """ & here & "/."" """ & dvd & """").WaitForExit()
        If prepare IsNot Nothing Then prepare(dvd)
        ' A registry of its own, as each run stands for one machine.
        Dim registry = dvd & "-registry"
        Process.Start("cp", "-r """ & SeededRegistry & """ """ & registry & """").WaitForExit()
        Environment.SetEnvironmentVariable("MONO_REGISTRY_PATH", registry)
        Dim domain = AppDomain.CreateDomain(dvd, Nothing, New AppDomainSetup With {.ApplicationBase = dvd})
        Return CType(domain.CreateInstanceAndUnwrap(GetType(ProgramRun).Assembly.FullName, GetType(ProgramRun).FullName), ProgramRun)
    End Function

    ''' <summary>Shows the program's main form, its Load running as at a start.</summary>
    Public Sub Start()
        ' The program under test: the test project's root namespace less ".Tests".
        Dim program = GetType(ProgramRun).Namespace.Replace(".Tests", "")
        Dim forms = Assembly.Load(program).GetType(program & ".My.MyProject").GetProperty("Forms", BindingFlags.Static Or BindingFlags.NonPublic Or BindingFlags.Public).GetValue(Nothing)
        MainForm = CType(forms.GetType().GetProperty("Form1").GetValue(forms), Form)
        MainForm.Show()
        Pump(500)
    End Sub

    Private Sub CloseMessageBoxes(sender As Object, e As EventArgs)
        For Each open As Form In Application.OpenForms.Cast(Of Form).ToArray()
            If open.GetType().Name = "MessageBoxForm" Then
                Shown.Add(CStr(open.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(open)))
                open.Close()
            End If
        Next
    End Sub

    Private Sub Pump(milliseconds As Integer)
        Dim until = DateTime.Now.AddMilliseconds(milliseconds)
        While DateTime.Now < until
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        End While
    End Sub

    ''' <summary>The message boxes shown so far.</summary>
    Public Function Messages() As String()
        Return Shown.ToArray()
    End Function

    ''' <summary>The control dx to the side of the label that shows caption, on its row.</summary>
    Private Function Beside(caption As String, dx As Integer) As Control
        Dim label = MainForm.Controls.OfType(Of Label)().First(Function(c) c.Text = caption)
        Return MainForm.Controls.Cast(Of Control)().First(Function(c) c.Left = label.Left + dx AndAlso Math.Abs(c.Top - label.Top) <= 5)
    End Function

    Private Shared Sub Click(control As Control)
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(control, {EventArgs.Empty})
    End Sub

    ''' <summary>Clicks the install icon of an entry, as a user does.</summary>
    Public Sub ClickIcon(caption As String)
        Click(Beside(caption, 195))
        Pump(200)
    End Sub

    ''' <summary>Clicks the check box of an entry, as a user does.</summary>
    Public Sub ClickBox(caption As String)
        Click(Beside(caption, -15))
        Pump(200)
    End Sub

    ''' <summary>The entries whose check boxes are checked.</summary>
    Public Function Checked() As String()
        Return MainForm.Controls.OfType(Of Label)().Where(Function(l) MainForm.Controls.OfType(Of CheckBox)().Any(
            Function(c) c.Checked AndAlso c.Left = l.Left - 15 AndAlso c.Top = l.Top)).Select(Function(l) l.Text).ToArray()
    End Function

    ''' <summary>Whether a form of the program, by name, is open and visible.</summary>
    Public Function IsShown(name As String) As Boolean
        Return Application.OpenForms.Cast(Of Form)().Any(Function(f) f.Name = name AndAlso f.Visible)
    End Function

    ''' <summary>A value of this run's registry under HKEY_LOCAL_MACHINE, as text.</summary>
    Public Function RegistryValue(key As String, name As String) As String
        Using found = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(key)
            Return If(found Is Nothing, Nothing, CStr(found.GetValue(name)))
        End Using
    End Function

    ''' <summary>Writes a value into this run's registry under HKEY_LOCAL_MACHINE.</summary>
    Public Sub SetRegistryValue(key As String, name As String, value As Object)
        Using created = Microsoft.Win32.Registry.LocalMachine.CreateSubKey(key)
            created.SetValue(name, value)
        End Using
    End Sub

    ''' <summary>The texts of the main form's visible labels, column by column from the left.</summary>
    Public Function Labels() As String()
        Return MainForm.Controls.OfType(Of Label)().Where(Function(c) c.Visible AndAlso c.Text.Trim() <> "").
            OrderBy(Function(c) c.Left).ThenBy(Function(c) c.Top).Select(Function(c) c.Text).Distinct().ToArray()
    End Function
End Class
