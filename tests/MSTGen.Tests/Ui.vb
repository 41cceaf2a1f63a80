' Modal windows are found through Application.OpenForms, which all threads share: one test at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs a test on a thread of its own with form1 made as the program's start makes it: My.Forms'
''' default instance (one per thread), shown. Modal windows opened meanwhile are closed by Dialogs.
''' </summary>
Module Ui
    Sub WithForm(ByVal body As Action(Of form1))
        Dim failure As Exception = Nothing
        Dim worker As New Thread(
            Sub()
                Try
                    Dim f As form1 = MSTGen.My.MyProject.Forms.form1
                    f.Show()
                    Application.DoEvents()
                    Try
                        body(f)
                    Finally
                        f.Close()
                    End Try
                Catch ex As Exception
                    failure = ex
                End Try
            End Sub)
        worker.SetApartmentState(ApartmentState.STA)
        worker.Start()
        worker.Join()
        If failure IsNot Nothing Then ExceptionDispatchInfo.Capture(failure).Throw()
    End Sub

    ''' <summary>
    ''' Runs the action and closes every modal window (message boxes, dialogs) that it opens,
    ''' after handing it to inspect (if given). Returns the windows' captions in order.
    ''' </summary>
    Function Dialogs(ByVal action As Action, Optional ByVal inspect As Action(Of Form) = Nothing) As List(Of String)
        Dim seen As New List(Of String)
        Dim closer As New System.Windows.Forms.Timer With {.Interval = 300}
        AddHandler closer.Tick,
            Sub()
                For Each open In Application.OpenForms.Cast(Of Form).ToList
                    If open.Modal Then
                        seen.Add(open.Text)
                        If inspect IsNot Nothing Then inspect(open)
                        If open.Visible Then open.Close()
                    End If
                Next
            End Sub
        closer.Start()
        Try
            action()
        Finally
            closer.Stop()
            closer.Dispose()
        End Try
        Return seen
    End Function

    ''' <summary>
    ''' Answers a file dialog as a user does: types the full path as the file name and presses
    ''' Open or Save. Other windows are left to Dialogs to close.
    ''' </summary>
    Function FileAnswer(ByVal fullPath As String) As Action(Of Form)
        Return Sub(dlg)
                   If dlg.GetType.Name <> "DialogForm" Then Return
                   dlg.Controls.OfType(Of ComboBox).First(Function(box) Not box.Text.Contains("(*.")).Text = fullPath
                   dlg.Controls.OfType(Of Button).First(Function(button) button.Text = "Open" Or button.Text = "Save").PerformClick()
               End Sub
    End Function

    ''' <summary>Turns to the tab that holds the control, so that it can be clicked.</summary>
    Sub Reveal(ByVal target As Control)
        Dim parent As Control = target.Parent
        While parent IsNot Nothing
            If TypeOf parent Is TabPage Then CType(parent.Parent, TabControl).SelectedTab = CType(parent, TabPage)
            parent = parent.Parent
        End While
    End Sub

    ''' <summary>Calls one of form1's own (private) members, as its handlers do.</summary>
    Function Invoke(ByVal f As form1, ByVal name As String, ParamArray args() As Object) As Object
        Try
            Return GetType(form1).GetMethod(name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).Invoke(f, args)
        Catch ex As TargetInvocationException
            ExceptionDispatchInfo.Capture(ex.InnerException).Throw()
            Return Nothing
        End Try
    End Function

    Function Field(ByVal f As form1, ByVal name As String) As Object
        Return GetType(form1).GetField(name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).GetValue(f)
    End Function

    Function TempFile(ByVal name As String, Optional ByVal text As String = Nothing) As String
        Dim folder As String = Path.Combine(Path.GetTempPath(), "mstgen-tests")
        Directory.CreateDirectory(folder)
        Dim full As String = Path.Combine(folder, name)
        If text IsNot Nothing Then File.WriteAllText(full, text)
        Return full
    End Function
End Module
