Imports System.IO
Imports System.Reflection

''' <summary>
''' One start of a program as a user's double-click makes it: in an AppDomain of its own, based
''' at a copy of the sample DVD with the built program laid in, so each run has the program's
''' module state new, as a new process would. Message boxes are recorded and closed.
''' </summary>
Public Class ProgramRun
    Inherits MarshalByRefObject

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
        Dim domain = AppDomain.CreateDomain(dvd, Nothing, New AppDomainSetup With {.ApplicationBase = dvd})
        Return CType(domain.CreateInstanceAndUnwrap(GetType(ProgramRun).Assembly.FullName, GetType(ProgramRun).FullName), ProgramRun)
    End Function

    ''' <summary>Shows the program's main form, its Load running as at a start.</summary>
    Public Sub Start(program As String)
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

    Public Sub Pump(milliseconds As Integer)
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

    ''' <summary>The texts of the main form's visible labels, from top to bottom, left to right.</summary>
    Public Function Labels() As String()
        Return MainForm.Controls.OfType(Of Label)().Where(Function(c) c.Visible AndAlso c.Text.Trim() <> "").
            OrderBy(Function(c) c.Left).ThenBy(Function(c) c.Top).Select(Function(c) c.Text).Distinct().ToArray()
    End Function
End Class
