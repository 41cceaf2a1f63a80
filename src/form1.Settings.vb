' Gathers simulation settings from the form's controls into shared fields, loads the
' initial-theta, exposure-parameter and DIF/drift item files, and picks a content area for each
' item slot under the chosen content-balancing method. GetVariables clears getVariableError first
' and sets it again on any bad input, so the flag is the only failure signal from a method that
' returns nothing. It reads groups of settings in a fixed order and usually stops at the first
' failure, so settings later in the order keep their earlier values. File readers use fixed VB
' file numbers and close them on success, and GetVariables closes number 2 again when a load
' throws. The fields at the end hold 1-based item and examinee arrays, with index 0 unused, plus
' the item, person, module, stage and path lists.
Imports System.IO
Imports System.Console
Imports System.Math
Imports System.Web.UI.DataVisualization.Charting
Imports System.Windows.Forms.DataVisualization.Charting


Partial Public Class form1
    Inherits System.Windows.Forms.Form

    Dim ErrorOn As Integer = 0

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Returns the content area for the j-th item given to examinee i, or 0 when
    ''' contentBalancingMethod is neither 2 nor 3. Method 2 cycles through a fixed script, and
    ''' method 3 draws areas at random until it finds one still under its target share.
    ''' </summary>
    Private Function DetermineContentArea(ByVal itemadministered As Boolean(,), i As Integer, j As Integer)
        Dim c_area As Integer = 0

        Select Case contentBalancingMethod
            Case 2
                ' contentScript has two rows, so Length/2 is its column count, and removing column
                ' 0 leaves the usable columns. For example, (0 To 1, 0 To 4) has Length 10, which
                ' gives spiralnum 4.
                Dim spiralnum As Integer = (contentScript.Length - 2) / 2
                Dim tempN As Integer = 0
                ' The remainder comes back through the ByRef third argument, and the quotient is
                ' discarded. With spiralnum 4, j=5 gives remainder 1 and area contentScript(1,1),
                ' while j=8 gives 0, which the next line maps to column 4.
                Math.DivRem(j, spiralnum, tempN)
                If tempN = 0 Then tempN = spiralnum
                c_area = contentScript(1, tempN)

            Case 3
                ' Row 0 of contentPercent holds the area codes and row 1 the raw weights for
                ' columns 1..K, where K = Length/2 - 1. targetP rescales the weights to
                ' proportions, so 20, 30 and 50 become 0.2, 0.3 and 0.5.
                Dim targetP(0 To 1, 0 To (contentPercent.Length / 2 - 1)) As Single
                Dim c_sum As Single = 0
                For k As Integer = 1 To (contentPercent.Length / 2 - 1)
                    c_sum += contentPercent(1, k)
                Next
                For k As Integer = 1 To (contentPercent.Length / 2 - 1)
                    targetP(1, k) = contentPercent(1, k) / c_sum
                Next

                Dim matched As Boolean
                Dim c_sum_e(0 To (contentPercent.Length / 2 - 1)) As Object

                ' Counts, per area, the items examinee i has already taken by matching each item's
                ' cont code against the area codes in row 0. An item whose code matches no area is
                ' not counted.
                For i2 = 1 To m
                    If itemadministered(i, i2) Then
                        Dim Ivalue As Integer = cont(i2)
                        For i1 As Integer = 1 To (contentPercent.Length / 2 - 1)
                            If contentPercent(0, i1) = cont(i2) Then
                                c_sum_e(i1) += 1
                                Exit For
                            End If
                        Next
                    End If
                Next

                matched = False
                Do Until (matched = True)
                    ' Rnd() lies in [0,1), so adding a tiny amount before Ceiling keeps the draw
                    ' at 1 or more even when Rnd returns 0. The next line clamps it to at most K,
                    ' which gives each area an equal chance.
                    Dim rndtemp As Integer = Ceiling(1 / 1000000000 + Rnd() * (contentPercent.Length / 2 - 1))
                    If rndtemp > (contentPercent.Length / 2 - 1) Then rndtemp = (contentPercent.Length / 2 - 1)
                    ' The first item accepts any drawn area. Later items accept it only if count/j
                    ' is below the target. For example, with target 0.5, j=4 and one prior item in
                    ' that area, 0.25 < 0.5 accepts the area.
                    If j = 1 Then
                        c_area = rndtemp
                        matched = True
                    Else
                        Dim actualP As Single
                        actualP = c_sum_e(rndtemp) / j
                        If actualP < targetP(1, rndtemp) Then
                            c_area = rndtemp
                            matched = True
                        End If
                    End If
                Loop
        End Select
        Return (c_area)
    End Function

    ''' <summary>
    ''' Copies every run option from the controls into shared fields. Assigning TextBox text to
    ''' numeric fields converts it implicitly, so non-numeric text throws and is caught by the Try
    ''' block around it.
    ''' </summary>
    Public Sub GetVariables()

        ' The flag is cleared at the start so a failure from an earlier call does not carry over.
        getVariableError = False

        ' The check rejects only zero or negative counts, so one examinee or one item passes.
        If n <= 0 Or m <= 0 Then
            getVariableError = True
            MessageBox.Show("The number of Examinees/Items must be more than 1. Process aborted.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        'Specify D if D=1.702
        If CheckBox5.Checked = True Then
            ' 1.702 is the usual logistic scaling constant that approximates the normal ogive, and
            ' 1 leaves the logistic metric unscaled.
            D = 1.702
        Else
            D = 1
        End If

        'Item selection method (Item selection rule)
        itemSelectionMethod = 0
        ' moduleSelectionCriterion is not reset first, unlike itemSelectionMethod, so it keeps its
        ' previous value when none of these buttons is checked. Criteria 4 and 5 also force
        ' estimationMethod to 5 further down.
        If RadioButton11.Checked Then moduleSelectionCriterion = 1
        If RadioButton14.Checked Then moduleSelectionCriterion = 2
        If RadioButton15.Checked Then moduleSelectionCriterion = 3
        If RadioButton121.Checked Then moduleSelectionCriterion = 4
        If RadioButton122.Checked Then moduleSelectionCriterion = 5

        If RadioButton62.Checked Then
            Try
                ' Errors from the stage update and from converting the iteration count both lead
                ' to the same message and abort.
                Call UpdateStages4MSTS()
                nIteration4MSTS = TextBox623.Text
            Catch ex As Exception
                getVariableError = True
                MessageBox.Show("Invalid input for the stage structure or the number of iterations. Process aborted.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End Try
        End If

        'Update Item Bank After Each Replication
        itemUseUpdateType = 0
        If RadioButton26.Checked Then itemUseUpdateType = 1
        If RadioButton27.Checked Then itemUseUpdateType = 2
        If RadioButton28.Checked Then itemUseUpdateType = 3

        Try
            ' The criterion is reset to 0 so that an unchecked CheckBox23 leaves it at 0 rather
            ' than at an earlier value.
            retireCriterion = 0
            If CheckBox23.Checked Then retireCriterion = TextBox21.Text
        Catch ex As Exception
            getVariableError = True
            MessageBox.Show("Invalid input. Process aborted.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try

        'Content balancing method
        contentBalancingMethod = 0
        If RadioButton31.Checked Then contentBalancingMethod = 1
        If RadioButton32.Checked Then contentBalancingMethod = 2
        If RadioButton33.Checked Then contentBalancingMethod = 3

        'Initial Theta Setting
        If RadioButton41.Checked Then
            Try
                ' The field is zeroed before the conversion, so a failed conversion leaves it at 0
                ' rather than at a stale value. The same pattern recurs in the blocks below.
                initialTheta = 0
                initialTheta = TextBox40.Text
            Catch ex As Exception
                getVariableError = True
                MessageBox.Show("Invalid input for the fixed initial theta value. Process aborted.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End Try
        End If

        If RadioButton42.Checked Then
            Try
                initialTheta = 0
                initialThetaLower = 0
                initialThetaUpper = 0
                initialThetaLower = TextBox41.Text
                initialThetaUpper = TextBox42.Text
            Catch ex As Exception
                getVariableError = True
                MessageBox.Show("Invalid input for the initial theta range. Process aborted.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End Try
        End If

        If RadioButton47.Checked Then
            Try
                ReadInInitialTheta(TextBox49.Text)
                TextBox100.AppendText("[" & Date.Now & "]" & " Initial theta value has been loaded from " & TextBox49.Text & ".")
            Catch ex As Exception
                getVariableError = True
                MessageBox.Show("Errors occured during loading the initial theta data from the file. Process aborted.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                ' ReadInInitialTheta may throw while file number 2 is still open, so it is closed
                ' here before exiting.
                FileClose(2)
                Exit Sub
            End Try
        End If

        'Estimation method
        estimationMethod = 0
        If RadioButton43.Checked Then estimationMethod = 1
        If RadioButton44.Checked Then estimationMethod = 2
        If RadioButton45.Checked Then estimationMethod = 3
        If RadioButton46.Checked Then estimationMethod = 4
        ' This runs after the other estimation buttons, so criteria 4 and 5 override whichever of
        ' methods 1–4 was chosen.
        If RadioButton121.Checked Or RadioButton122.Checked Then estimationMethod = 5

        If estimationMethod = 2 Or estimationMethod = 3 Or estimationMethod = 4 Then
            Try
                pMean = 0
                pSD = 1
                pMean = TextBox43.Text
                pSD = TextBox44.Text
                ' The fences lie 3.5 SD either side of the prior mean. Mean 0 with SD 1 gives -3.5
                ' and 3.5, the same as the field defaults.
                lowerFence = pMean - 3.5 * pSD
                upperFence = pMean + 3.5 * pSD
            Catch ex As Exception
                getVariableError = True
                MessageBox.Show("Invalid input for the posterior mean/SD. Process aborted.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End Try
        End If

        'Bound For Theta Estimate
        If CheckBox41.Checked = True Then
            Try
                thetaLowerBound = 0
                thetaUpperBound = 0
                thetaLowerBound = TextBox45.Text
                thetaUpperBound = TextBox46.Text
            Catch ex As Exception
                getVariableError = True
                MessageBox.Show("Invalid input for the bound of the theta estimates. Process aborted.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End Try
        End If

        'Max Jump in Theta Estimate
        If CheckBox42.Checked Then
            Try
                estimateJump = 0
                estimateJump = TextBox47.Text
                estimateJumpEnd = TextBox48.Text
            Catch ex As Exception
                getVariableError = True
                MessageBox.Show("Invalid input for the limit in theta estimate jump. Process aborted.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End Try
        End If

        'Number of Precalibrated Items to Administer
        If RadioButton2.Checked Then
            Try
                preLength = 0
                preLength = TextBox12.Text
            Catch ex As Exception
                getVariableError = True
                MessageBox.Show("Invalid input for the number of precalibrated items to administer. Process aborted.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End Try
        End If

        'Test Admin Model
        Try
            nPerSlot = 0
            numSlotPerDay = 0
            ' Empty boxes are filled with the defaults "0" and "1" and written back to the form
            ' before conversion, so the user sees the values that were used.
            If TextBox61.Text = "" Then TextBox61.Text = "0"
            If TextBox62.Text = "" Then TextBox62.Text = "1"
            nPerSlot = TextBox61.Text
            numSlotPerDay = TextBox62.Text
        Catch ex As Exception
            getVariableError = True
            MessageBox.Show("Invalid input for the test administation options. Process aborted.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try

        'Replications
        If CheckBox3.Checked Then
            Try
                numReps = 0
                numReps = TextBox3.Text
            Catch ex As Exception
                getVariableError = True
                MessageBox.Show("Invalid input for the replication options. Process aborted.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End Try
        End If

        'DIF items
        If CheckBox4.Checked Then
            Try
                ReadInDIF(TextBox16.Text)
                If CheckBox401.Checked Then nDIFgroup = TextBox401.Text
            Catch ex As Exception
                getVariableError = True
                MessageBox.Show("Errors occured during loading the DIF/drift item data. Process aborted.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                FileClose(2)
                Exit Sub
            End Try
        End If

        ' This check sets the flag but does not exit, so the seed step below still runs. The same
        ' holds for a bad seed value.
        If RadioButton2.Checked Then
            If preLength < 1 Or preM < 1 Then
                getVariableError = True
                MessageBox.Show("Invalid input for precalibrated item administration. Process aborted.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End If

        'SEED value determined by either user input or system (date time)
        If CheckBox7.Checked Then
            Try
                seedValue = TextBox18.Text
            Catch ex As Exception
                getVariableError = True
                MessageBox.Show("Incorrect SEED value. Process aborted.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        Else
            ' Taking the ticks modulo Int32.MaxValue keeps the value within Integer range. The
            ' result is then scaled by Rnd()*1000 and shown in TextBox18, so the run can be
            ' repeated by ticking CheckBox7 and reusing that seed.
            seedValue = CInt(Date.Now.Ticks Mod Int32.MaxValue)
            seedValue = Math.Ceiling(seedValue * Rnd() * 1000)
            TextBox18.Text = seedValue
        End If

    End Sub

    ''' <summary>
    ''' Reads n tab-separated lines and keeps the second field of each as that examinee's starting
    ''' theta. For example, "17&lt;tab&gt;0.25" gives 0.25. A file with fewer than n lines makes
    ''' LineInput fail at end of file, and GetVariables reports the error.
    ''' </summary>
    Private Sub ReadInInitialTheta(ByVal wge As String)

        ' Sized to n so that indices 1..n match examinee numbers, with index 0 unused.
        initialThetaFromFile = New Single(n) {}

        FileOpen(2, wge, OpenMode.Input)

        For i = 1 To n
            Dim line As String() = LineInput(2).Split(vbTab)
            initialThetaFromFile(i) = line(1)
        Next

        FileClose(2)

    End Sub

    ''' <summary>
    ''' Loads item exposure parameters from file number 28. The RadioButton25 layout starts with a
    ''' comma-separated line giving the interval count and the lower and upper bounds, followed by
    ''' one tab-separated row of interval values per item. The other layout reads a single value
    ''' from column 1 of each of the m lines.
    ''' </summary>
    Private Sub ReadInExpParam(ByVal SCE As String)

        Dim line As String()
        If RadioButton25.Checked Then

            FileOpen(28, SCE, OpenMode.Input)
            line = LineInput(28).Split(",")

            numInterval_CMM = line(0)
            lBound_CMM = line(1)
            uBound_CMM = line(2)
            ' The array is reallocated from the interval count just read, so columns
            ' 1..numInterval_CMM line up with each row's fields.
            PAS_CMM = New Double(m, numInterval_CMM) {}

            For i = 1 To m
                line = LineInput(28).Split(vbTab)
                For j = 1 To numInterval_CMM
                    PAS_CMM(i, j) = CSng(line(j))
                Next
            Next

            FileClose(28)

        Else

            PAS = (New Double(m) {})

            FileOpen(28, SCE, OpenMode.Input)

            For i = 1 To m
                line = LineInput(28).Split(vbTab)
                PAS(i) = CSng(line(1))
            Next

            FileClose(28)

        End If

    End Sub

    ''' <summary>
    ''' Loads one line per item of DIF/drift parameters and rebuilds Itempool_DIF from them. A name
    ''' ending in "wgix" selects a layout with an extra column at index 1, which shifts every later
    ''' field right by one.
    ''' </summary>
    Private Sub ReadInDIF(ByVal wgi As String)

        Dim reco(0 To m) As String
        Dim wgix As Boolean = False

        wgi = wgi.TrimEnd(" ")
        ' The code takes the last four characters of the name, so a name shorter than four
        ' characters makes Substring throw.
        Dim tStr As String = wgi.ToLower.Substring(wgi.Length - 4, 4)
        If tStr = "wgix" Then wgix = True

        FileOpen(2, wgi, OpenMode.Input)
        For i = 1 To m
            ' Appending two tabs guarantees that Split yields extra empty trailing fields, so
            ' short lines do not run out of indexes for the category column.
            reco(i) = LineInput(2) & vbTab & vbTab
        Next
        FileClose(2)

        ' Each load reallocates these arrays, discarding earlier DIF data. Only column 1 of the
        ' parameter arrays is filled here.
        dif_b = New Single(m, 10) {}
        dif_a = New Single(m, 10) {}
        dif_c = New Single(m, 10) {}
        dif_model = New String(m) {}
        dif_delta = New Single(m) {}
        dif_cate = New String(m) {}

        For i = 1 To m
            Dim line As String() = reco(i).Split(vbTab)
            If wgix Then
                dif_model(i) = line(2).ToUpper
                dif_cate(i) = line(3).ToUpper
            Else
                dif_model(i) = line(1).ToUpper
                dif_cate(i) = line(2).ToUpper
            End If


            ' The parameter columns are chosen by the bank's model(i), not by dif_model(i) read
            ' from this file. A 1PLM item gets a=1 and c=0, and a 2PLM item gets c=0.
            If model(i).ToUpper = "1PLM" Then
                If wgix Then
                    dif_a(i, 1) = 1
                    dif_b(i, 1) = line(4)
                    dif_c(i, 1) = 0
                Else
                    dif_a(i, 1) = 1
                    dif_b(i, 1) = line(3)
                    dif_c(i, 1) = 0
                End If
            End If
            If model(i).ToUpper = "2PLM" Then
                If wgix Then
                    dif_a(i, 1) = line(4)
                    dif_b(i, 1) = line(5)
                    dif_c(i, 1) = 0
                Else
                    dif_a(i, 1) = line(3)
                    dif_b(i, 1) = line(4)
                    dif_c(i, 1) = 0
                End If
            End If
            If model(i).ToUpper = "3PLM" Then
                If wgix Then
                    dif_a(i, 1) = line(4)
                    dif_b(i, 1) = line(5)
                    dif_c(i, 1) = line(6)
                Else
                    dif_a(i, 1) = line(3)
                    dif_b(i, 1) = line(4)
                    dif_c(i, 1) = line(5)
                End If
            End If
            If model(i).ToUpper = "DRFM3" Then
                If wgix Then
                    ' For DRFM3 items, the content area comes from the file only in the wgix
                    ' layout. Otherwise it is set to 1, which also affects content balancing.
                    cont(i) = CInt(line(1))
                    dif_a(i, 1) = line(4)
                    dif_b(i, 1) = line(5)
                    dif_c(i, 1) = line(6)
                    dif_delta(i) = line(7)
                Else
                    cont(i) = 1
                    dif_a(i, 1) = line(3)
                    dif_b(i, 1) = line(4)
                    dif_c(i, 1) = line(5)
                    dif_delta(i) = line(6)
                End If
            End If

        Next

        Itempool_DIF.Clear()
        For i = 1 To m
            itemID(i) = i
            ' The list is cleared and refilled in item order, so list index i-1 is item i. The
            ' delta value is set after construction because the constructor takes no delta
            ' argument.
            Itempool_DIF.Add(New Item(itemID(i), cont(i), model(i), D, Format(dif_a(i, 1), "#0.000"), Format(dif_b(i, 1), "#0.000"), Format(dif_c(i, 1), "#0.000"), "", -99, ""))
            Itempool_DIF(i - 1).delta = dif_delta(i)
        Next

        TextBox100.AppendText("[" & Date.Now & "] " & "DIF/drift item data file, " & "'" & wgi & "'" & " has been loaded." & vbCrLf)
        TextBox100.AppendText("[" & Date.Now & "]" & " " & m & " " & "DIF/drift items were loaded." & vbCrLf)

        ' The item summary is recomputed after loading.
        ComputeItemSummary()

    End Sub

    Private Sub form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Me.Text = "[Vm~] MSTGen "

        ' D is set from CheckBox5 at load time in the same way as in GetVariables.
        If CheckBox5.Checked = True Then
            D = 1.702
        Else
            D = 1
        End If

        Me.Font = New Font("Microsoft Sans Serif", 8.25)

        ToolTip1.SetToolTip(TextBox_n, "Enter between 1 and 1,000,000,000.")
        ToolTip2.SetToolTip(ThetaGrid, "To delete a examinee (row), select a row and double click the right mouse button")

    End Sub

    ''' <summary>
    ''' The three distribution buttons share TextBox9 and TextBox8 for their two parameters. Each
    ''' handler relabels the boxes and clears them so that values entered for one choice are not
    ''' read as parameters of another.
    ''' </summary>
    Private Sub RadioButton6_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton6.CheckedChanged
        If RadioButton6.Checked Then
            Label13.Text = "Mean"
            Label12.Text = "SD"
            TextBox9.Text = ""
            TextBox8.Text = ""
        End If
    End Sub

    Private Sub RadioButton5_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton5.CheckedChanged
        If RadioButton5.Checked Then
            Label13.Text = "Min"
            Label12.Text = "Max"
            TextBox9.Text = ""
            TextBox8.Text = ""
        End If
    End Sub

    Private Sub RadioButton4_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton4.CheckedChanged
        If RadioButton4.Checked Then
            Label13.Text = "a"
            Label12.Text = "b"
            TextBox9.Text = ""
            TextBox8.Text = ""
        End If
    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        'Generate theta
        ProcessingModeOn()
        ' Thetas are generated first, and then their descriptive statistics are computed from the
        ' new values.
        GenTheta()
        ComputeDescriptTheta()
        ProcessingModeOff()
    End Sub

    Public nDim As Integer = 1
    Public seed(0 To 2) As Double

    Public freq(0 To 5, 0 To 39) As Integer
    Public CDF(0 To 5, 0 To 39) As Integer

    ''' <summary>
    ''' These arrays are sized by m or n and used from index 1, with index 0 unused throughout.
    ''' </summary>
    Dim itemID(0 To m) As String
    Dim preItemID(0 To m) As String
    Dim examineeID(0 To n) As String

    Public a(0 To m, 0 To 10) As Single
    Public c(0 To m, 0 To 10) As Single
    Public b(0 To m, 0 To 10) As Single
    Public non(0 To m, 0 To 1000) As Single
    Public delta(0 To m) As Single

    Public stratum(0 To m) As Integer
    Public dif_a(0 To m, 0 To 10) As Single
    Public dif_c(0 To m, 0 To 10) As Single
    Public dif_b(0 To m, 0 To 10) As Single
    Public dif_delta(0 To m) As Single
    Public preA(0 To m, 0 To 10) As Single
    Public preC(0 To m, 0 To 10) As Single
    Public preB(0 To m, 0 To 10) As Single
    Dim preModel(0 To m) As String
    Dim preCate(0 To m) As String
    Dim PreCont(0 To m) As String

    Public resp(0 To m) As SByte
    Public model(0 To m) As String
    Public cate(0 To m) As String
    Public cont(0 To m) As String
    Public dif_model(0 To m) As String
    Public dif_cate(0 To m) As String

    ''' <summary>
    ''' Row 1 holds the area sequence that method 2 cycles through. The contentPercent array below
    ''' holds area codes in row 0 and target weights in row 1.
    ''' </summary>
    Dim contentScript(0 To 1, 0 To 1000) As Integer
    Dim contentPercent(0 To 1, 0 To 1000) As Single

    Public parlines(0 To m)
    Public preParlines(0 To preM)
    Public difabc(0 To 2, 0 To m) As Single
    Public pValue(0 To m) As Single
    Public ptbs(0 To m) As Single

    Public x(0 To n) As Integer

    Public numberCorrectItem(0 To m) As Integer
    Public initialThetaFromFile(0 To n) As Single

    Public PAS(0 To m) As Double
    Public PAS_CMM(0 To m, 0 To numInterval_CMM) As Double
    Public prevItemUsage(0 To m) As Integer
    Public finalItemNum(0 To n) As Integer
    Public numTerminationRules As Integer = 0

    ''' <summary>
    ''' Field initializers run in declaration order, so seedValue already holds a value when rand is
    ''' constructed below. rand is created only once, so changing seedValue later in GetVariables
    ''' does not reseed it.
    ''' </summary>
    Public seedValue As Double = CInt(Date.Now.Ticks Mod Int32.MaxValue)
    Public maxIteration As Integer = 0
    Public targetExp As Single = 0
    Public nDIFgroup As Integer = 0

    Dim rand As New Random(seedValue)

    Public moduleSize(0 To 999) As Integer
    Public nModuleInStage(0 To 990) As Integer
    Public item_module(0 To m) As Integer

    Public targetTIFs(0 To nStage, 0 To targetTIFIntervals) As Single

    ''' <summary>
    ''' These defaults match the fences GetVariables derives from a mean of 0 and an SD of 1.
    ''' </summary>
    Public lowerFence As Single = -3.5
    Public upperFence As Single = 3.5

    Public Itempool As List(Of Item) = New List(Of Item)()
    ''' <summary>
    ''' Filled by ReadInDIF in item order, in parallel with Itempool.
    ''' </summary>
    Public Itempool_DIF As List(Of Item) = New List(Of Item)()
    Public Persons As List(Of Person) = New List(Of Person)()
    Public Modules As List(Of TestModule) = New List(Of TestModule)()
    Public Stages As List(Of TestStage) = New List(Of TestStage)()
    Public PathList As List(Of MSTDPath) = New List(Of MSTDPath)()

End Class
