Imports System.Reflection
Imports System.Runtime.ExceptionServices
Imports Microsoft.Win32

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives the dialog as a COM client and a user would: a clean registry, CreateObject and
''' ShowConfig, and a WinForms timer that runs each step on the form on top.
''' </summary>
Friend Module Harness

    Friend Const RunKeyName As String = "Software\Microsoft\Windows\CurrentVersion\Run"

    ''' <summary>Deletes the settings in both hives, creates the Run key as Windows has it and resets the module.</summary>
    Sub CleanRegistry()
        Registry.CurrentUser.DeleteSubKeyTree("Software\Zalviren", False)
        Registry.LocalMachine.DeleteSubKeyTree("Software\Zalviren", False)
        Registry.CurrentUser.DeleteSubKeyTree(RunKeyName, False)
        Registry.CurrentUser.CreateSubKey(RunKeyName).Close()
        Dim settings As Type = Type.GetType("Zalviren.TalteTro.moduleStarterEditionConfiguration, ZalvirenTalteTro")
        For Each field As FieldInfo In settings.GetFields(BindingFlags.Public Or BindingFlags.Static)
            If Not field.IsLiteral Then field.SetValue(Nothing, If(field.FieldType.IsValueType, Activator.CreateInstance(field.FieldType), Nothing))
        Next
    End Sub

    ''' <summary>The settings key of HKCU, or of HKLM in admin mode.</summary>
    Function Settings(Optional admin As Boolean = False) As RegistryKey
        Return If(admin, Registry.LocalMachine, Registry.CurrentUser).CreateSubKey("Software\Zalviren\Starter Edition")
    End Function

    Function Stored(name As String, Optional admin As Boolean = False) As Object
        Using key As RegistryKey = Settings(admin)
            Return key.GetValue(name)
        End Using
    End Function

    Sub Store(name As String, value As Object, Optional admin As Boolean = False)
        Using key As RegistryKey = Settings(admin)
            key.SetValue(name, value)
        End Using
    End Sub

    ''' <summary>The "Starter Edition" value of the HKCU Run key.</summary>
    Function RunValue() As Object
        Using run As RegistryKey = Registry.CurrentUser.OpenSubKey(RunKeyName)
            Return run.GetValue("Starter Edition")
        End Using
    End Function

    ''' <summary>
    ''' Creates TalteTro.Control, sets its modes and calls ShowConfig. Each step runs once on the
    ''' form then on top, in order; a failed step answers every box and closes every form.
    ''' </summary>
    Function ShowConfig(admin As Boolean, diagnostic As Boolean, ParamArray steps As Action(Of Form)()) As Integer
        Dim control As Object = CreateObject("TalteTro.Control")
        control.AdminMode = admin
        control.DiagnosticMode = diagnostic
        control.DisableHostName = True
        Dim failure As ExceptionDispatchInfo = Nothing
        Dim done As Integer = 0
        Dim busy As Boolean = False
        Dim deadline As DateTime = DateTime.Now.AddSeconds(30)
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick,
            Sub()
                Dim top As Form = TopForm()
                If top Is Nothing OrElse busy Then Return
                If failure Is Nothing AndAlso DateTime.Now > deadline Then failure = ExceptionDispatchInfo.Capture(New TimeoutException("the dialog stayed open after step " & done))
                Dim [step] As Action(Of Form)
                If failure IsNot Nothing Then
                    [step] = AddressOf Dismiss
                ElseIf done < steps.Length Then
                    [step] = steps(done)
                    done += 1
                Else
                    Return
                End If
                ' Posted, so that a step that opens a modal dialog returns the timer first.
                busy = True
                top.BeginInvoke(
                    Sub()
                        busy = False
                        Try
                            [step](top)
                        Catch ex As Exception
                            If failure Is Nothing Then failure = ExceptionDispatchInfo.Capture(ex)
                        End Try
                    End Sub)
            End Sub
        timer.Start()
        Dim result As Integer = control.ShowConfig()
        timer.Dispose()
        If failure IsNot Nothing Then failure.Throw()
        Assert.Equal(steps.Length, done)
        Return result
    End Function

    Sub Dismiss(form As Form)
        If IsMessageBox(form) Then Buttons(form)(0).PerformClick() Else form.Close()
    End Sub

    Function TopForm() As Form
        For i As Integer = Application.OpenForms.Count - 1 To 0 Step -1
            If Application.OpenForms(i).Visible Then Return Application.OpenForms(i)
        Next
        Return Nothing
    End Function

    ''' <summary>A control of the form by its name, late bound.</summary>
    Function Find(form As Form, name As String) As Object
        Dim found() As System.Windows.Forms.Control = form.Controls.Find(name, True)
        Assert.True(found.Length = 1, name & " not found on " & form.Text)
        Return found(0)
    End Function

    ''' <summary>Fills text boxes and check boxes: name, value, name, value...</summary>
    Function Fill(ParamArray namesAndValues As Object()) As Action(Of Form)
        Return Sub(form)
                   For i As Integer = 0 To namesAndValues.Length - 1 Step 2
                       Dim target As Object = Find(form, namesAndValues(i))
                       If TypeOf target Is CheckBox Then target.Checked = namesAndValues(i + 1) Else target.Text = namesAndValues(i + 1)
                   Next
               End Sub
    End Function

    Function Click(name As String) As Action(Of Form)
        Return Sub(form) Find(form, name).PerformClick()
    End Function

    ''' <summary>Clicks a menu item of the main dialog.</summary>
    Function Menu(name As String) As Action(Of Form)
        Return Sub(form) form.GetType().GetProperty(name).GetValue(form).PerformClick()
    End Function

    ''' <summary>Checks a message box's text and clicks its button that starts with the given text.</summary>
    Function Answer(textPart As String, Optional button As String = "OK") As Action(Of Form)
        Return Sub(form)
                   Assert.True(IsMessageBox(form), "expected a message box with " & textPart & ", found " & form.Text)
                   Dim text As String = form.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(form)
                   Assert.Contains(textPart, text)
                   Array.Find(Buttons(form), Function(b) b.Text.Replace("&", "").StartsWith(button)).PerformClick()
               End Sub
    End Function

    Function IsMessageBox(form As Form) As Boolean
        Return form.GetType().Name = "MessageBoxForm"
    End Function

    Function Buttons(form As Form) As Button()
        Return form.GetType().GetField("buttons", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(form)
    End Function

End Module
