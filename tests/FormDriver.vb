Imports System.Collections.ObjectModel
Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives the programs' forms the way a user does, from a test.
''' </summary>
Public Module FormDriver

    ''' <summary>
    ''' Runs action and hands each modal form it shows, once, to answer, while that form waits.
    ''' </summary>
    Public Sub Answer(action As Action, answer As Action(Of Form))
        Dim answered As New HashSet(Of Form)
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick,
            Sub()
                For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                    If f.Modal AndAlso answered.Add(f) Then answer(f)
                Next
            End Sub
        timer.Start()
        Try
            action()
        Finally
            timer.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Runs action and closes every message box it shows, returning their texts.
    ''' </summary>
    Public Function CloseMessageBoxes(action As Action) As List(Of String)
        Dim texts As New List(Of String)
        Answer(action,
            Sub(f)
                If f.GetType().Name = "MessageBoxForm" Then
                    texts.Add(CStr(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)))
                    f.Close()
                End If
            End Sub)
        Return texts
    End Function

    ''' <summary>
    ''' Calls a form's private method, such as the GenerateCode behind its Copy button.
    ''' </summary>
    Public Function CallPrivate(target As Object, name As String, ParamArray args() As Object) As Object
        Return target.GetType().GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, args)
    End Function

    ''' <summary>
    ''' Clicks a control as the mouse does. Mono raises a check box's CheckStateChanged on a click,
    ''' not when Checked is set in code.
    ''' </summary>
    Public Sub ClickOn(control As Control)
        CallPrivate(control, "OnClick", EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Sets the command line that a program's My.Application hands its main form, as its starter does.
    ''' </summary>
    Public Sub SetCommandLine(form As Form, ParamArray args() As String)
        Dim myProject As Type = form.GetType().Assembly.GetTypes().First(Function(t) t.Name = "MyProject")
        Dim app As Object = myProject.GetProperty("Application", BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing)
        app.GetType().GetProperty("InternalCommandLine", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(app, New ReadOnlyCollection(Of String)(args))
    End Sub

End Module
