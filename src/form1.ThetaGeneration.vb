' Generates simulated examinee abilities (theta) and shows them in ThetaGrid. GenTheta reads the
' examinee count and the chosen distribution's two parameters from text boxes, then fills one grid
' row per examinee. It also adds a matching Person to Persons and updates the status bar through
' timing every 5000 rows, then calls ComputeDescriptTheta. The draws come from random_norm, Rnd,
' and random_beta, which keeps its setup in static variables between calls. The remaining members
' are statistics helpers, handlers that enable or relabel parameter inputs for the chosen model
' and distribution, and a button that calls GenItem.
Imports System.Drawing.Printing
Imports System.IO
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Math
Imports VB = Microsoft.VisualBasic
Imports System.Web.UI
Imports System.Drawing
Imports MSTGen.MySampling

Partial Public Class form1
    Inherits System.Windows.Forms.Form




    ''' <summary>
    ''' Validates every input before touching the grid, so any Exit Sub leaves the grid, menus and
    ''' Persons as they were. The shared fields n and time_started are set here for the progress
    ''' helpers.
    ''' </summary>
    Public Sub GenTheta()
        Dim D As Single
        ' Index 0 is unused: slot i holds the two parameters of dimension i, so index 1 is the
        ' first theta.
        Dim a(5) As Single, b(5) As Single
        Dim beta As Boolean
        Dim dist(3) As String

        Try
            ' Error 13 is the type mismatch that CInt raises when the text is not numeric; a count
            ' too large for an Integer overflows instead.
            If CInt(TextBox_n.Text) > 99999999 Or CInt(TextBox_n.Text) <= 0 Then
                MessageBox.Show("The number of examinees should be between 1 and 99,999,999", "ERROR")
                Exit Sub
            Else
                n = CInt(TextBox_n.Text)
            End If
        Catch ex As Exception When Err.Number = 13
            MessageBox.Show("Please specify the number of examinees first", "Error")
            Exit Sub
        Catch ex As OverflowException
            MessageBox.Show("The number of examinees should be between 1 and 99,999,999", "ERROR")
            Exit Sub
        End Try

        ' With nDim fixed at 1, the multidimensional column loop below adds only theta_1.
        nDim = 1
        Try
        Catch ex As Exception
            MessageBox.Show("The system resource on your machine is not sufficient to process the number of examinees/items. Please reduce the number of examinees/items or try to run the process on another machine with more available system resource.", "WARNING")
            TabControl1.Enabled = True
            Exit Sub
        End Try


        If RadioButton5.Checked = True Then
            Try
                a(1) = CSng(TextBox9.Text) 'Uniform min / Normal mean / log Normal mean
                b(1) = CSng(TextBox8.Text) 'Uniform  man / Normal sd   / log Normal sd 
                ' D is the width of the uniform range, e.g. min -3 and max 3 give D = 6; zero or a
                ' negative width is rejected below.
                D = b(1) - a(1)
            Catch ex As Exception When Err.Number = 13
                MessageBox.Show("Please check minimum and maximum of the range", "Error")
                Exit Sub
            End Try
            If D <= 0 Then
                MessageBox.Show("Check the minimum and maximum of the range", "Error")
                Exit Sub
            End If
        End If
        If RadioButton6.Checked = True Then
            Try
                a(1) = CSng(TextBox9.Text) 'Uniform min / Normal mean / log Normal mean
                b(1) = CSng(TextBox8.Text) 'Uniform  man / Normal sd   / log Normal sd    
            Catch ex As Exception When Err.Number = 13
                MessageBox.Show("Please check the mean and the standard deviation", "Error")
                Exit Sub
            End Try
        End If
        If RadioButton4.Checked = True Then
            Try
                a(1) = CSng(TextBox9.Text)
                b(1) = CSng(TextBox8.Text) 'beta a and b
            Catch ex As Exception When Err.Number = 13
                MessageBox.Show("Please check the shape parameters; a and b", "Error")
                Exit Sub
            End Try
            ' Shape parameters must be positive because random_beta divides by b and raises values
            ' to powers of them.
            If a(1) <= 0 Or b(1) <= 0 Then
                MessageBox.Show("Shape parameters, a and b, must be greater than ZERO", "Error")
                Exit Sub
            End If
        End If

        ' The menu stays disabled until ProcessingModeOff runs at the last examinee, so a second
        ' generation cannot start midway.
        MenuStrip1.Enabled = False
        ThetaGrid.Enabled = True

        'processing

        time_started = Now()
        ToolStripStatusLabel18.Image = My.Resources.green_spoide
        ToolStripStatusLabel15.Text = "Processing"
        ToolStripProgressBar3.Minimum = 0
        ' The bar's maximum is n, so the periodic updates below, where rcds never exceeds n, stay
        ' within range.
        ToolStripProgressBar3.Maximum = n
        'fill the data grid view
        ThetaGrid.Columns.Clear() ' remove any existing data view header
        ThetaGrid.Columns.Add("ID", "ID")
        If CheckBox41.Checked = True Then
            For i As Integer = 1 To nDim
                Dim x As String = "theta_" & (i)
                Dim y As String = "θ" & (i)
                ThetaGrid.Columns.Add(x, y)

            Next
            ThetaGrid.AutoResizeColumns()
        Else
            ThetaGrid.Columns.Add("theta_1", "θ")
            ThetaGrid.Columns(0).Width = 80
            ' θ takes whatever width the 80-pixel ID column leaves, so the two columns fill the
            ' grid exactly.
            ThetaGrid.Columns(1).Width = ThetaGrid.Width - ThetaGrid.Columns(0).Width
        End If

        ThetaGrid.RowHeadersVisible = False

        For rcds = 1 To n
            ' A row holds the ID and one theta; with the multidimensional box ticked it is resized
            ' to nDim + 1 entries.
            Dim row(1) As String
            If CheckBox41.Checked = True Then
                ReDim row(nDim)
            End If
            If RadioButton5.Checked = True Then 'uniform
                row(0) = rcds
                ' Rnd returns values in [0, 1), so theta falls in [min, max); with min -3, D = 6
                ' and Rnd 0.5, theta is 0.000.
                row(1) = Format(D * Rnd() + a(1), "0.000")
            End If
            If RadioButton6.Checked = True Then 'normal distribution using box-muller method 1-dimension
                row(0) = rcds
                ' Scales a standard normal draw by the SD in b(1) and shifts it by the mean in
                ' a(1).
                row(1) = Format(random_norm() * b(1) + a(1), "0.000")
            End If
            If RadioButton4.Checked Then
                'beta distribution for 1-dimension
                beta = True
                row(0) = rcds
                ' Passing True makes random_beta recompute its setup for a(1) and b(1) on every
                ' row. The draw lies in (0, 1] and is mapped to (-3, 3], e.g. 0.5 gives 0.000.
                row(1) = Format(random_beta(a(1), b(1), beta) * 6 - 3, "0.000")
                beta = False
            End If
            '-------------------content of multi-dimensional theta------------
            If CheckBox41.Checked = True Then
                beta = True
                For i = 2 To nDim
                    If dist(i - 2) = "Normal" Then
                        row(i) = Format(random_norm() * b(i) + a(i), "0.000") 'normal mean and standard error
                    End If
                    If dist(i - 2) = "Uniform" Then
                        row(i) = Format(Rnd() * (b(i) - (a(i))) + a(i), "0.000") 'uniform min max
                    End If
                    If dist(i - 2) = "Beta" Then
                        'beta min max
                        row(i) = Format(random_beta(a(i), b(i), beta) * 6 - 3, "0.000")
                    End If
                    If dist(i - 2) = "Correlated" Then
                        row(i) = Format(random_norm() * b(i) + (CSng(row(1)) - a(i)), "0.000")
                    End If
                Next
                beta = False
            End If
            ' ProcessingModeOff is called as the last examinee is reached, before that row is
            ' added.
            If rcds = n Then ProcessingModeOff()
            ThetaGrid.Rows.Add(row)
            Persons.Add(New Person(row(0), ""))
            ' The stored theta is parsed from the formatted text, so each Person keeps the same
            ' three-decimal value the grid shows.
            Persons(Persons.Count - 1).theta.Add(CDbl(row(1)))

            ' The quotient equals its rounded value only for multiples of 5000, e.g. 10000 / 5000
            ' = 2, so the UI refreshes every 5000 rows.
            If rcds / 5000 = CInt(rcds / 5000) Then
                ToolStripProgressBar3.Value = rcds
                Application.DoEvents()
                timing(rcds, n)
            End If

        Next
        ' Runs once after all rows exist, so the descriptive statistics cover the full sample.
        ComputeDescriptTheta()
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Shows the time since time_started as days:hh:mm:ss, e.g. 0:01:05:09, plus the count done out
    ''' of gol.
    ''' </summary>
    Sub timing(cur As Integer, gol As Integer)

        time_now = Now()
        time_elapsed = time_now.Subtract(time_started)

        ToolStripStatusLabel19.Text = Format(time_elapsed.Days, "0") + ":" + Format(time_elapsed.Hours, "00") + ":" + Format(time_elapsed.Minutes, "00") + ":" + Format(time_elapsed.Seconds, "00")
        ToolStripStatusLabel20.Text = "Progress: " & cur & " / " & gol
    End Sub
    'Used to calculate Pearson's correlation coefficient for a two-dimensional array
    Public Function Correlation(MyArray As Single(,), Optional asX As Integer = -1, Optional asY As Integer = -1, Optional asWeight As Integer = 0) As Single
        ' Any runtime error shows the message at L0 and returns the default 0.
        On Error GoTo L0
        'asX is the index of the X in the array, asY is for Y, and asWeight is the weight index (1,2,3,4) If the weight index is zero it will assume equal weight for each entry.
        'If asX or asY are outside the array, it will use the first two fields respectively.
        If MultiDimensional(MyArray) = True And UBound(MyArray) > 1 Then
            If asWeight < 0 Then asWeight = 0
            If asWeight > 4 Then asWeight = 0
            Dim I As Integer
            Dim XEntry As Single = 0
            Dim X2Entry As Single = 0
            Dim YEntry As Single = 0
            Dim Y2Entry As Single = 0
            Dim XYEntry As Single = 0
            Dim WeightTotal As Single = 0
            Dim WeightEntry As Single
            If asX < 0 Then asX = 0
            If asX > UBound(MyArray, 2) Then asX = 0
            If asY < 0 Then asY = 1
            If asY > UBound(MyArray, 2) Then asY = 1
            ' Accumulates weighted sums of x, x², y, y² and xy. Weight modes 1 to 4 use 1/|x|,
            ' 1/x², 1/|y| or 1/y², and a zero value gets weight 1.
            For I = 0 To UBound(MyArray)
                Select Case asWeight
                    Case 0
                        WeightEntry = 1
                    Case 1
                        If MyArray(I, asX) <> 0 Then WeightEntry = Math.Abs(1 / MyArray(I, asX)) Else WeightEntry = 1
                    Case 2
                        If MyArray(I, asX) * MyArray(I, asX) <> 0 Then WeightEntry = Math.Abs(1 / (MyArray(I, asX) * MyArray(I, asX))) Else WeightEntry = 1
                    Case 3
                        If MyArray(I, asY) <> 0 Then WeightEntry = Math.Abs(1 / MyArray(I, asY)) Else WeightEntry = 1
                    Case 4
                        If MyArray(I, asY) * MyArray(I, asY) <> 0 Then WeightEntry = Math.Abs(1 / (MyArray(I, asY) * MyArray(I, asY))) Else WeightEntry = 1
                End Select
                XEntry += MyArray(I, asX) * WeightEntry
                X2Entry += MyArray(I, asX) * MyArray(I, asX) * WeightEntry
                YEntry += MyArray(I, asY) * WeightEntry
                Y2Entry += MyArray(I, asY) * MyArray(I, asY) * WeightEntry
                XYEntry += MyArray(I, asX) * MyArray(I, asY) * WeightEntry
                WeightTotal += WeightEntry
            Next I
            ' Covariance term Sxy − SxSy/W. For points (1,2), (2,4), (3,6) with weight 1, it is 28
            ' − 6·12/3 = 4.
            Dim TopEntry As Single = XYEntry - (XEntry * YEntry) / WeightTotal
            ' For the example above this is sqrt((14 − 36/3)(56 − 144/3)) = sqrt(2·8) = 4, giving
            ' r = 1.
            Dim BottomEntry As Single = Math.Sqrt((X2Entry - (XEntry * XEntry) / WeightTotal) * (Y2Entry - (YEntry * YEntry) / WeightTotal))
            ' A zero spread in x or y leaves the result at its default 0.
            If BottomEntry = 0 Then Exit Function
            Correlation = TopEntry / BottomEntry
        Else
            Correlation = 99
            Exit Function
        End If
        Exit Function
L0:
        MsgBox("Error in module CorrelationCoefficient!", 0 & 48, "Attention!")
        Exit Function
    End Function
    'Used to check if the passed in array is multidimensional.
    Private Function MultiDimensional(CheckArray As Single(,)) As Boolean
        On Error GoTo L0
        ' True when the second dimension has at least two columns; an error while reading the
        ' bound returns False.
        If UBound(CheckArray, 2) > 0 Then
            MultiDimensional = True
        Else
            Exit Function
        End If
        Exit Function
L0:
        MultiDimensional = False
        Exit Function
    End Function
    'compute mean
    Private Function Mean(SingleArray() As Single) As Decimal
        Dim Index, arrayCount As Integer
        Dim TempMean, runningTotal As Decimal
        Index = 0
        ' An empty array returns 0 instead of dividing by zero.
        arrayCount = SingleArray.GetLength(0)
        If arrayCount = 0 Then
            Mean = 0
            Exit Function
        Else
            Do While Index <= SingleArray.GetUpperBound(0)
                ' The running total is a Decimal, so each Single is converted before it is added.
                runningTotal += SingleArray(Index)
                Index += 1
            Loop
            TempMean = runningTotal / arrayCount
        End If
        Mean = TempMean
    End Function
    'compute Median
    Private Function Median(SingleArray() As Single) As Decimal
        Dim arrayCount As Integer
        arrayCount = SingleArray.GetLength(0)
        If arrayCount = 0 Then
            Median = 0
            Exit Function
        End If
        ' Sorting happens in place, so the caller's array is left in ascending order.
        Array.Sort(SingleArray)
        If arrayCount Mod 2 = 0 Then
            ' For an even count the two middle elements are averaged, e.g. count 4 uses indexes 1
            ' and 2.
            Median = (SingleArray(arrayCount / 2 - 1) + SingleArray((arrayCount / 2))) / 2
        Else
            ' For an odd count integer division picks the middle index, e.g. count 5 gives index
            ' 2.
            Median = SingleArray(arrayCount \ 2)
        End If
    End Function
    'random normal generator
    Private Function random_norm() As Single
        Dim done As Boolean
        Dim a, Q, r, x, u, v, y, z, w1, w3, w0_8 As Single

        done = False

        w3 = 0.27846
        w1 = 0.25472
        w0_8 = 0.196
        a = 0.449871
        Q = 0.027846
        r = -0.386595

        Do
            'Generate P = (u,v) uniform in rectangle enclosing acceptance region
            u = Rnd()
            v = Rnd()
            'compute even quick acceptance
            v = 1.7156 * (v - 0.5)
            'compute z
            x = u - a
            y = Abs(v) - r
            ' z is a quadratic in the shifted coordinates. Below Q the point is surely inside the
            ' region, and above w3 it is surely outside.
            z = x ^ 2 + y * (w0_8 * y - w1 * x)
            'FOUND A VALID NUMBER
            If z < Q Then
                done = True
                'quick rejection O.1 p.7
            ElseIf z > w3 Then
                'deferred test for z#0
            ElseIf v ^ 2 < -4 * Log(u) * u ^ 2 Then
                done = True
            End If
        Loop Until done
        'v/u is a standard normal
        Return v / u
    End Function
    'random beta
    Private Function random_beta(aa As Single, bb As Single, first As Boolean) As Object
        Dim Log4Single As Single
        Dim a, b, temp As Single
        Static alpha, beta, gamma As Single
        Static del, ki As Single
        Static Flag As Boolean
        Dim U1, U2, w0_105 As Single
        Dim V, W As Single
        Dim Z, R, S, T As Single

        Log4Single = 1.3862944
        If first = True Then
            a = aa
            b = bb
            'make sure a#b
            Flag = b > a
            If Flag = True Then

                temp = b
                b = a
                a = temp
            End If
            alpha = a / b
            beta = a + b
            If b > 1 Then
                'gamma = sqrt((2*a*b - beta)/(beta - 2)) [flag 2.7]
                gamma = Sqrt((2 * a * b - beta) / (beta - 2))
                del = 1
            Else
                gamma = b
                del = 1 / (1 + ((a / (Single.MaxValue * b)) ^ b))
            End If
            ki = a + gamma
        End If

        Do

            U1 = Rnd()
            U2 = Rnd()
            'first test
            V = U1 * U1 * U2

            'U1 = 0 is very unlikely
            If (U1 < Single.MinValue) Or (V <= 0) Then

            ElseIf U1 < del Then
                'Flag 5.2
                U2 = Log(U1 / (1 - U1)) / gamma
                W = alpha * Exp(U2)
                Z = ki * U2 + beta * Log((1 + alpha) / (1 + W)) - Log4Single
                If ((V - 1) > Z) Then
                    If ((V - (V * Z)) > 1) Then GoTo L0
                    If Log(V) > Z Then GoTo L0
                End If
                'theta = w/[1 + w]
                random_beta = W / (1 + W)
                Exit Do
            Else
                ' This branch is reachable only when del < 1, i.e. when the smaller shape is at
                ' most 1.
                If ((4 * V) > ((1 + (1 / alpha)) ^ beta)) Then
                    GoTo L0
                Else
                    'theta = 1
                    random_beta = 1
                    Exit Do
                End If
            End If
L0:
        Loop

        If Flag = True Then random_beta = 1 - random_beta

        Exit Function
    End Function

    'old fundtion to compute the ability, but this code snippet is greatly useful!! From the previous version
    Private Function ComputeLH(ByVal theta As Single, ByVal i As Integer, ByVal n As Integer, ByVal admin(,,) As Integer) As Object
        Dim LH, p, q, a, b, c As Single
        LH = 1
        For j = 1 To n
            ' The locals a, b, c shadow the form's parameter arrays, so Me. reaches the arrays;
            ' admin(0, i, j) picks the item and admin(1, i, j) is the 0/1 response.
            a = Me.a(admin(0, i, j), 1)             'a parameter
            b = Me.b(admin(0, i, j), 1)             'b parameter
            c = Me.c(admin(0, i, j), 1)             'c parameter
            p = Prob3PLM(theta, a, b, c) ^ admin(1, i, j)                'prob for correct
            q = (1 - Prob3PLM(theta, a, b, c)) ^ (1 - admin(1, i, j))    'prob for incorrect
            LH = LH * p * q                                                'Likelihood as the product of p and q
        Next j

        Return LH
    End Function

    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs)

        ' Clears the model list first so repeated selections do not pile up entries.
        ComboBox3.Items.Clear()
        ComboBox3.Text = ""
        ' Two categories offer dichotomous models; three or more offer polytomous ones.
        If ComboBox1.Text = "2" Then
            ComboBox3.Items.Add("1PLM")
            ComboBox3.Items.Add("2PLM")
            ComboBox3.Items.Add("3PLM")
            ComboBox3.Items.Add("NON-parametric")
            ComboBox3.Items.Add("D-Scoring")
        End If
        If CInt(ComboBox1.Text) >= 3 Then
            ComboBox3.Items.Add("GRM")
            ComboBox3.Items.Add("PCM")
            ComboBox3.Items.Add("RSM")
            ComboBox3.Items.Add("GPCM")
            ComboBox3.Items.Add("NRM")
        End If
    End Sub

    Private Sub ComboBox3_SelectedIndexChanged(sender As Object, e As EventArgs)  'for the two-dimensional

        ' The b inputs (TextBox10, TextBox2 and ComboBox4) are enabled again for every model that
        ' reads them, after NON-parametric disabled them.
        If ComboBox3.Text = "1PLM" Or ComboBox3.Text = "PCM" Then
            TextBox10.Enabled = True
            TextBox2.Enabled = True
            ComboBox4.Enabled = True
            TextBox1.Enabled = False
            TextBox5.Enabled = False
            TextBox7.Enabled = False
            TextBox6.Enabled = False
            ComboBox2.Enabled = False
            ComboBox5.Enabled = False
        End If
        ' TextBox1, TextBox5 and ComboBox2 are enabled for these models and for 3PLM and
        ' D-Scoring; TextBox7, TextBox6 and ComboBox5 only for 3PLM, D-Scoring and RSM.
        If ComboBox3.Text = "2PLM" Or ComboBox3.Text = "GRM" Or ComboBox3.Text = "GPCM" Or ComboBox3.Text = "NRM" Then
            TextBox7.Enabled = False
            TextBox6.Enabled = False
            TextBox1.Enabled = True
            TextBox5.Enabled = True
            ComboBox5.Enabled = False
            ComboBox2.Enabled = True

            TextBox7.Enabled = False
            TextBox6.Enabled = False
            TextBox10.Enabled = True
            TextBox2.Enabled = True
            ComboBox4.Enabled = True
        End If

        If ComboBox3.Text = "3PLM" Or ComboBox3.Text = "D-Scoring" Then
            TextBox7.Enabled = True
            TextBox6.Enabled = True
            TextBox1.Enabled = True
            TextBox5.Enabled = True
            TextBox10.Enabled = True
            TextBox2.Enabled = True
            ComboBox2.Enabled = True
            ComboBox4.Enabled = True
            ComboBox5.Enabled = True
        End If
        If ComboBox3.Text = "RSM" Then

            TextBox7.Enabled = True
            TextBox6.Enabled = True
            TextBox1.Enabled = False
            TextBox5.Enabled = False
            TextBox10.Enabled = True
            TextBox2.Enabled = True
            ComboBox2.Enabled = False
            ComboBox4.Enabled = True
            ComboBox5.Enabled = True
        End If
        If ComboBox3.Text = "NON-parametric" Then
            TextBox7.Enabled = False
            TextBox6.Enabled = False
            TextBox1.Enabled = False
            TextBox5.Enabled = False
            TextBox10.Enabled = False
            TextBox2.Enabled = False
            ComboBox2.Enabled = False
            ComboBox4.Enabled = False
            ComboBox5.Enabled = False
            MessageBox.Show("Please use file input for non-paramatic model")

        End If
    End Sub

    Private Sub ComboBox2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox2.SelectedIndexChanged
        ' Relabels the two parameter captions to match the distribution; any other choice leaves
        ' them unchanged.
        If ComboBox2.Text = "Uniform" Then
            Label8.Text = "Min"
            Label9.Text = "Max"
        End If
        If ComboBox2.Text = "Normal" Then
            Label8.Text = "Mean"
            Label9.Text = "SD"
        End If
        If ComboBox2.Text = "Lognormal" Then
            Label8.Text = "Mean"
            Label9.Text = "SD"
        End If

    End Sub

    ''' <summary>
    ''' Same relabelling for the second parameter group, where Beta shows shape parameters a and b.
    ''' </summary>
    Private Sub ComboBox4_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox4.SelectedIndexChanged
        If ComboBox4.Text = "Uniform" Then
            Label10.Text = "Min"
            Label11.Text = "Max"
        End If
        If ComboBox4.Text = "Normal" Then
            Label10.Text = "Mean"
            Label11.Text = "SD"
        End If
        If ComboBox4.Text = "Beta" Then
            Label10.Text = "a"
            Label11.Text = "b"
        End If

    End Sub

    ''' <summary>
    ''' Same relabelling for the third parameter group.
    ''' </summary>
    Private Sub ComboBox5_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox5.SelectedIndexChanged
        If ComboBox5.Text = "Uniform" Then
            Label14.Text = "Min"
            Label18.Text = "Max"
        End If
        If ComboBox5.Text = "Normal" Then
            Label14.Text = "Mean"
            Label18.Text = "SD"
        End If
        If ComboBox5.Text = "Beta" Then
            Label14.Text = "a"
            Label18.Text = "b"
        End If

    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        ' Item generation is handled entirely by GenItem.
        GenItem()
    End Sub


End Class
