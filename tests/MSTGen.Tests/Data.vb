''' <summary>
''' Input files in the formats the readers take, and the steps that set up a run the way a user
''' does on the form.
''' </summary>
Module Data
    ''' <summary>A .wgix bank: item i has content area content(i), a from 0.8 to 1.2, b from -2 to 2.</summary>
    Function Bank(ByVal m As Integer, Optional ByVal content As Func(Of Integer, Integer) = Nothing) As String
        Dim lines As New List(Of String)
        For i = 1 To m
            Dim x As Double = (i - 1) / (m - 1)
            lines.Add(String.Join(vbTab, i, If(content Is Nothing, 1, content(i)), "3PLM", 2, Format(0.8 + 0.4 * x, "0.000"), Format(-2 + 4 * x, "0.000"), "0.100"))
        Next
        Return String.Join(vbCrLf, lines) & vbCrLf
    End Function

    ''' <summary>A .wgix bank of DRFM3 (D-scoring) items with b and delta rising from 0.1 to 0.9.</summary>
    Function DBank(ByVal m As Integer) As String
        Dim lines As New List(Of String)
        For i = 1 To m
            Dim x As Double = (i - 1) / (m - 1)
            lines.Add(String.Join(vbTab, i, 1, "DRFM3", 2, "1.500", Format(0.1 + 0.8 * x, "0.000"), "0.000", Format(0.1 + 0.8 * x, "0.000")))
        Next
        Return String.Join(vbCrLf, lines) & vbCrLf
    End Function

    ''' <summary>Three stages, 1-2-2, of five items each over a bank of 25.</summary>
    Public ReadOnly ThreeStages As String = "1:1" & vbCrLf & "2:2,3" & vbCrLf & "3:4,5" & vbCrLf & "MI" & vbCrLf &
        "1:11,12,13,14,15" & vbCrLf & "2:1,2,3,4,5" & vbCrLf & "3:21,22,23,24,25" & vbCrLf & "4:6,7,8,9,10" & vbCrLf & "5:16,17,18,19,20" & vbCrLf

    ''' <summary>
    ''' Generates n normal thetas, loads the bank and the module file, and turns to STEP3 with a
    ''' fixed seed and the output path out.
    ''' </summary>
    Sub Prepare(ByVal f As form1, ByVal n As Integer, ByVal bankText As String, ByVal moduleText As String, ByVal out As String)
        f.TextBox_n.Text = CStr(n) : f.RadioButton6.Checked = True : f.TextBox9.Text = "0" : f.TextBox8.Text = "1"
        f.Button5.PerformClick()
        Invoke(f, "ReadInItem", TempFile(out & ".wgix", bankText))
        Invoke(f, "ReadInModuleFile", TempFile(out & ".mgm", moduleText))
        f.TabControl1.SelectedIndex = 2
        f.CheckBox7.Checked = True : f.TextBox18.Text = "2024"
        f.TextBox4.Text = TempFile(out & ".txt")
    End Sub

    ''' <summary>Runs the simulation with Run Simulation; returns the result lines split at tabs.</summary>
    Function Run(ByVal f As form1) As List(Of String())
        Reveal(f.Button1)
        Dim seen = Dialogs(Sub() f.Button1.PerformClick())
        Assert.Empty(seen)
        Return File.ReadAllLines(f.TextBox4.Text).Select(Function(l) l.Split(CChar(vbTab))).ToList
    End Function

    Function Beside(ByVal f As form1, ByVal suffix As String) As String
        Return Path.Combine(Path.GetDirectoryName(f.TextBox4.Text), Path.GetFileNameWithoutExtension(f.TextBox4.Text) & suffix)
    End Function
End Module
