Partial Public Class form1
    Inherits System.Windows.Forms.Form

#Region "Error statistics"

    ''' <summary>
    ''' Mean of value over the persons whose true theta(dimension) lies in [lower, upper), NaN when
    ''' there are none. A person at the highest true theta also counts when upper is that theta, so
    ''' the overall figures, which pass the minimum and the maximum, cover every person.
    ''' </summary>
    Private Function MeanInRange(ByVal persons As List(Of Person), ByVal dimension As Integer, ByVal lower As Double, ByVal upper As Double, ByVal value As Func(Of Person, Double)) As Double
        Dim highest As Double = persons.Max(Function(p) p.theta(dimension))
        Dim inRange = persons.Where(Function(p) p.theta(dimension) >= lower And (p.theta(dimension) < upper Or (p.theta(dimension) = upper And upper = highest))).ToList
        Return inRange.Sum(value) / inRange.Count
    End Function

    Private Function CBIAS(ByVal persons As List(Of Person), ByVal dimension As Integer, ByVal lower As Double, ByVal upper As Double) As Double
        Return MeanInRange(persons, dimension, lower, upper, Function(p) p.thetaEst(dimension) - p.theta(dimension))
    End Function

    Private Function CRMSE(ByVal persons As List(Of Person), ByVal dimension As Integer, ByVal lower As Double, ByVal upper As Double) As Double
        Return Math.Sqrt(MeanInRange(persons, dimension, lower, upper, Function(p) (p.thetaEst(dimension) - p.theta(dimension)) ^ 2))
    End Function

    Private Function CMAE(ByVal persons As List(Of Person), ByVal dimension As Integer, ByVal lower As Double, ByVal upper As Double) As Double
        Return MeanInRange(persons, dimension, lower, upper, Function(p) Math.Abs(p.thetaEst(dimension) - p.theta(dimension)))
    End Function

    Private Function CSEE(ByVal persons As List(Of Person), ByVal dimension As Integer, ByVal lower As Double, ByVal upper As Double) As Double
        Return MeanInRange(persons, dimension, lower, upper, Function(p) p.thetaEstSEE(dimension))
    End Function

    Private Function CTestLength(ByVal persons As List(Of Person), ByVal dimension As Integer, ByVal lower As Double, ByVal upper As Double) As Double
        Return MeanInRange(persons, dimension, lower, upper, Function(p) p.NOfAdministeredItems)
    End Function

#End Region

    ''' <summary>
    ''' Element s is the sum of the item deltas along the hardest path through stages 1 to s + 1:
    ''' at each stage the module whose deltas add up to the most.
    ''' </summary>
    Private Function GetMaxSumOfDeltas(ByVal stageList As List(Of TestStage)) As Double()
        Dim deltaSums(stageList.Count - 1) As Double
        Dim total As Double = 0
        For s = 0 To stageList.Count - 1
            total += stageList(s).moduleList.Max(Function(aModule) aModule.itemList.Sum(Function(aItem) aItem.delta))
            deltaSums(s) = total
        Next
        Return deltaSums
    End Function

    ''' <summary>
    ''' a-stratification: items ordered by a, lowest first, fill strata 1 to nStrata in equal
    ''' parts, so the first positions of a test draw the least discriminating items.
    ''' </summary>
    Private Sub StratifyItems()
        ReDim stratum(m)
        Dim byA = Enumerable.Range(1, m).OrderBy(Function(i) a(i, 1)).ToList
        For rank = 0 To m - 1
            stratum(byA(rank)) = rank * nStrata \ m + 1
        Next
    End Sub

    ''' <summary>
    ''' Reads a syntax file (.mgs): one "name = value" line per setting. A control name sets that
    ''' control (Checked for check boxes and radio buttons, Text otherwise); the name of a reader
    ''' (readinability, ReadInItem, ReadInModuleFile, ReadInStageFile, ReadinContentBalancing,
    ''' ReadinPreitem) loads the file named as value. Blank lines and lines starting with ' are
    ''' skipped. A line that cannot be applied sets syntaxError and the next line is read.
    ''' </summary>
    Private Sub readinSyntax(ByVal mgs As String)
        FileOpen(87, mgs, OpenMode.Input)
        Do While Not EOF(87)
            Dim aLine As String = LineInput(87).Trim
            If aLine = "" Or aLine.StartsWith("'") Then Continue Do
            Try
                Dim key As String = aLine.Substring(0, aLine.IndexOf("=")).Trim
                Dim value As String = aLine.Substring(aLine.IndexOf("=") + 1).Trim
                Select Case key.ToLower
                    Case "readinability"
                        readinability(value)
                    Case "readinitem"
                        ReadInItem(value)
                    Case "readinmodulefile"
                        ReadInModuleFile(value)
                    Case "readinstagefile"
                        ReadInStageFile(value)
                    Case "readincontentbalancing"
                        ReadinContentBalancing(value)
                    Case "readinpreitem"
                        ReadinPreitem(value)
                    Case Else
                        Dim aControl As Control = Me.Controls.Find(key, True)(0)
                        If TypeOf aControl Is CheckBox Then
                            CType(aControl, CheckBox).Checked = CBool(value)
                        ElseIf TypeOf aControl Is RadioButton Then
                            CType(aControl, RadioButton).Checked = CBool(value)
                        Else
                            aControl.Text = value
                        End If
                End Select
            Catch ex As Exception
                ' readinability and ReadInModuleFile leave their numbers 1 and 161 open when a
                ' line of their file fails.
                FileClose(1, 161)
                syntaxError = True
            End Try
        Loop
        FileClose(87)
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        SaveFileDialog1.FileName = ""
        SaveFileDialog1.Filter = "All Files (*.*)|*.*"

        If (SaveFileDialog1.ShowDialog() = DialogResult.OK) AndAlso SaveFileDialog1.FileName.Length > 0 Then
            TextBox4.Text = SaveFileDialog1.FileName
        End If
    End Sub

End Class
