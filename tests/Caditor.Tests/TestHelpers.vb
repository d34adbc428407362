Imports System.Reflection

''' <summary>
''' Reaches Main's private handlers and fields, as its own wiring does, and answers the modal
''' dialogs and message boxes that a command opens.
''' </summary>
Public Module TestHelpers
    Private Const All As BindingFlags = BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Instance Or BindingFlags.Static

    ''' <summary>Calls the private method of that name that takes as many arguments.</summary>
    Public Function CallPrivate(ByVal target As Object, ByVal name As String, ParamArray args() As Object) As Object
        For Each m As MethodInfo In target.GetType().GetMethods(All)
            If m.Name = name AndAlso m.GetParameters().Length = args.Length Then
                Try
                    Return m.Invoke(target, args)
                Catch ex As TargetInvocationException
                    Throw ex.InnerException
                End Try
            End If
        Next
        Throw New MissingMethodException(target.GetType().Name, name)
    End Function

    ''' <summary>Presses a shortcut in the window's text box, as Mono hands the key to the window.</summary>
    Public Function Press(ByVal m As Caditor.Main, ByVal keys As Keys) As Boolean
        Return CallPrivate(m, "ProcessCmdKey", Message.Create(m.Box.Handle, &H100, IntPtr.Zero, IntPtr.Zero), keys)
    End Function

    Public Function GetPrivate(ByVal target As Object, ByVal name As String) As Object
        Dim f As FieldInfo = target.GetType().GetField(name, All)
        If f IsNot Nothing Then Return f.GetValue(target)
        Return target.GetType().GetProperty(name, All).GetValue(target, Nothing)
    End Function

    Public Sub SetPrivate(ByVal target As Object, ByVal name As String, ByVal value As Object)
        target.GetType().GetField(name, All).SetValue(target, value)
    End Sub

    ''' <summary>
    ''' Starts Main as Start does, on a fresh cad.ini and fav.ini beside the exe that keep the tips,
    ''' the usage report and the update check quiet; each setting is "section", "key", "value".
    ''' </summary>
    Public Function OpenMain(ParamArray settings() As String) As Caditor.Main
        Dim app As String = Application.StartupPath
        File.WriteAllText(Path.Combine(app, "cad.ini"), "[global]" & vbCrLf & "lang=Default" & vbCrLf & "[startup]" & vbCrLf & "tips=no" & vbCrLf & "usage=no" & vbCrLf & "updater=no" & vbCrLf)
        File.WriteAllText(Path.Combine(app, "fav.ini"), "[Fav]")
        Dim ini As New Caditor.IniFile(Path.Combine(app, "cad.ini"))
        For n As Integer = 0 To settings.Length - 3 Step 3
            ini.IniWrite(settings(n), settings(n + 1), settings(n + 2))
        Next
        Dim m As New Caditor.Main()
        m.Show()
        Application.DoEvents()
        Return m
    End Function

    Private ReadOnly answers As New Queue(Of Object)
    Private ReadOnly answered As New List(Of Form)
    Private closer As Timer
    ''' <summary>Every modal window that opened, by its title, in turn.</summary>
    Public ReadOnly Seen As New List(Of String)

    ''' <summary>
    ''' Answers the next modal windows (message boxes included) in turn with these results, each
    ''' a DialogResult or a step (Action(Of Form)) that fills the window and closes it; a window
    ''' opened after they run out is answered with Cancel.
    ''' </summary>
    Public Sub AnswerDialogs(ParamArray results() As Object)
        answers.Clear()
        Seen.Clear()
        For Each r As Object In results
            answers.Enqueue(r)
        Next
        If closer Is Nothing Then
            closer = New Timer With {.Interval = 150}
            AddHandler closer.Tick, AddressOf CloseModal
            closer.Start()
        End If
    End Sub

    Private Sub CloseModal(ByVal sender As Object, ByVal e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToArray()
            ' A window already answered may still show under the one it opened; it is taken again
            ' once it has been hidden (a file dialog shows its window again).
            If f.Modal AndAlso f.Visible AndAlso Not answered.Contains(f) Then
                answered.Add(f)
                Dim shown As Form = f
                AddHandler f.VisibleChanged, Sub() answered.Remove(shown)
                Seen.Add(f.Text)
                Dim answer As Object = If(answers.Count > 0, answers.Dequeue(), DialogResult.Cancel)
                If TypeOf answer Is Action(Of Form) Then
                    f.BeginInvoke(CType(answer, Action(Of Form)), f)
                Else
                    f.DialogResult = answer
                End If
                Exit For
            End If
        Next
    End Sub
End Module
