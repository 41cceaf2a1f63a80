Imports System.IO
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices

Imports System.Web.UI.DataVisualization.Charting
Imports System.Web.UI


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class form1
    Inherits System.Windows.Forms.Form

    '*********************************
    Public syntaxError As Boolean
    '# of examinees,  # of items, and # of categories
    Public n As Integer
    ''' <summary>
    ''' Public like n, so code outside this class can read and set it directly; as an Integer field
    ''' it holds 0 until something assigns it.
    ''' </summary>
    Public m As Integer
    ''' <summary>
    ''' Public Integer that starts at 0; nothing in this declaration limits its range.
    ''' </summary>
    Public maxPDF As Integer
    Public preM As Integer
    ''' <summary>
    ''' In VB.NET one As clause covers every name listed before it, so category, rep and r are all
    ''' Integer, and Private keeps all three inside this form.
    ''' </summary>
    Private category, rep, r As Integer
    ''' <summary>
    ''' Single is a 32-bit floating-point type, so a value stored here keeps about seven significant
    ''' digits; it starts at 0.
    ''' </summary>
    Public D As Single
    '# of item responses by score
    '# of item responses accumulated by score (CDF)
    '# of item responses
    Public lower As Integer
    ''' <summary>
    ''' lower and upper are independent Integer fields, and nothing in these declarations keeps
    ''' lower at or below upper, so code that sets them must keep that order itself.
    ''' </summary>
    Public upper As Integer
    '#Item ID as string array, so leading zeroes are captured
    'Simulated data: parameters and responses

    '## IADC: Values specifying posting content; "1" is yes, "0" if not
    'posted; so size is (#-of-cats X #-of-items)
    '## IADC: Percentage of a category posted out of the total score
    '"0.5" signifies half count is posted; so size is (#-of-cats X #-of-items)
    '*********************************
    Dim thetalines As Object
    ''' <summary>
    ''' Declared As Object, so it can hold a value of any type, and member calls on it are resolved
    ''' at run time rather than checked at compile time; like resline, it starts as Nothing.
    ''' </summary>
    Dim resline As Object
    ''' <summary>
    ''' A class-level Dim is private, so this path is visible only inside form1, and it stays
    ''' Nothing until assigned.
    ''' </summary>
    Dim inputfilename As String
    'for timer
    Dim time_elapsed As TimeSpan
    ''' <summary>
    ''' DateTime fields start at DateTime.MinValue, and subtracting one DateTime from another yields
    ''' a TimeSpan, the type of time_elapsed.
    ''' </summary>
    Dim time_started As DateTime
    Dim time_now As DateTime
    ''' <summary>
    ''' Integer, so it holds whole numbers only.
    ''' </summary>
    Dim timetemp As Integer

    'for DIF
    Dim filenames, fullfilename, filename, batchfile, extension, ofilename, filenamenow, ext As String
    ''' <summary>
    ''' Boolean fields start False, so this flag begins off in every new instance of the form.
    ''' </summary>
    Private toggle_GeneralUse As Boolean
    ''' <summary>
    ''' Private Single that starts at 0.
    ''' </summary>
    Private meanX As Single
    'variables used for CMM Monte Carlo simulation
    Public numInterval_CMM As Integer
    ''' <summary>
    ''' Both bounds take Single from the one As clause, and no rule here requires lBound_CMM to be
    ''' below uBound_CMM.
    ''' </summary>
    Public lBound_CMM, uBound_CMM As Single
    ' For exposure control
    Public itemSelectionMethod, numCandidates, exposureControlMethod, itemUseUpdateType As Integer
    ''' <summary>
    ''' Single, so a fractional threshold can be stored.
    ''' </summary>
    Public retireCriterion As Single
    Public contentBalancingMethod As Integer
    ''' <summary>
    ''' All three are Single, and no ordering is enforced between initialThetaLower, initialTheta
    ''' and initialThetaUpper.
    ''' </summary>
    Public initialTheta, initialThetaLower, initialThetaUpper As Single
    Public estimationMethod As Integer
    Public pMean, pSD As Single
    ''' <summary>
    ''' Both are Single; nothing in the declaration keeps thetaLowerBound below thetaUpperBound.
    ''' </summary>
    Public thetaUpperBound, thetaLowerBound As Single
    Public estimateJump As Single
    ''' <summary>
    ''' All six names share Integer, and fixedLength, minLength and maxLength are not tied together
    ''' here, so any rule that minLength stays at or below maxLength must be kept by whoever sets
    ''' them.
    ''' </summary>
    Public estimateJumpEnd, fixedLength, minLength, maxLength, projectedLength, preLength As Integer
    ''' <summary>
    ''' Both are Single and start at 0.
    ''' </summary>
    Public maxSEE, currentSE As Single
    Public numLastItems As Integer
    Public limitForThetaChange As Single
    ''' <summary>
    ''' All three names are Integer through the single As clause.
    ''' </summary>
    Public nPerSlot, numSlotPerDay, numReps As Integer
    ''' <summary>
    ''' Public Boolean that starts False, so any code that can reach the form can raise or clear it.
    ''' </summary>
    Public getVariableError As Boolean
    Public nUpToDate As Integer
    ''' <summary>
    ''' Integer that starts at 0.
    ''' </summary>
    Public nStrata As Integer
    Public c_KLI As Single

    'Used for adaptive MST
    Dim nModule, nStage As Integer
    ''' <summary>
    ''' Declared without New, so it is Nothing until a list is assigned, and each inner List(Of
    ''' Integer) must also be created before values are added to it.
    ''' </summary>
    Dim module_item As List(Of List(Of Integer))
    ''' <summary>
    ''' Both names are Integer and private to the form.
    ''' </summary>
    Dim moduleSelectionCriterion, targetTIFIntervals As Integer
    ''' <summary>
    ''' Both are Single, with no ordering enforced between the lower and upper bound.
    ''' </summary>
    Dim targetTIFLowerBound, targetTIFUpperBound As Single
    Dim nIteration4MSTS As Integer

    ' Define specific data objects

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend makes each control reachable from any code in the same assembly, and WithEvents lets
    ''' methods declared with Handles receive its events; assigning a different control to such a
    ''' field moves those Handles bindings to the new instance.
    ''' </summary>
    Friend WithEvents TextBox401 As System.Windows.Forms.TextBox
    Friend WithEvents CheckBox401 As System.Windows.Forms.CheckBox
    Friend WithEvents TextBox18 As System.Windows.Forms.TextBox
    Friend WithEvents CheckBox7 As System.Windows.Forms.CheckBox
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents TextBox17 As System.Windows.Forms.TextBox
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents TextBox16 As System.Windows.Forms.TextBox
    Friend WithEvents CheckBox6 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox12 As System.Windows.Forms.GroupBox
    Friend WithEvents TextBox62 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox61 As System.Windows.Forms.TextBox
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox15 As System.Windows.Forms.GroupBox
    Friend WithEvents Button11 As System.Windows.Forms.Button
    Friend WithEvents TextBox49 As System.Windows.Forms.TextBox
    Friend WithEvents RadioButton47 As System.Windows.Forms.RadioButton
    Friend WithEvents TextBox40 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox42 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox41 As System.Windows.Forms.TextBox
    Friend WithEvents RadioButton42 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton41 As System.Windows.Forms.RadioButton
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents TextBox44 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox43 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox13 As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBox43 As System.Windows.Forms.CheckBox
    Friend WithEvents TextBox46 As System.Windows.Forms.TextBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents TextBox45 As System.Windows.Forms.TextBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents CheckBox41 As System.Windows.Forms.CheckBox
    Friend WithEvents RadioButton45 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton44 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton43 As System.Windows.Forms.RadioButton
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton52 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox14 As System.Windows.Forms.GroupBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents TextBox56 As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TextBox57 As System.Windows.Forms.TextBox
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents TextBox55 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox53 As System.Windows.Forms.TextBox
    Friend WithEvents CheckBox52 As System.Windows.Forms.CheckBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents TextBox52 As System.Windows.Forms.TextBox
    Friend WithEvents CheckBox51 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox54 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox53 As System.Windows.Forms.CheckBox
    Friend WithEvents TextBox54 As System.Windows.Forms.TextBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents TextBox51 As System.Windows.Forms.TextBox
    Friend WithEvents RadioButton51 As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' A TabPage shows its controls only while it is the selected page of its parent TabControl.
    ''' </summary>
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox62 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton62 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox22 As System.Windows.Forms.GroupBox
    Friend WithEvents TextBox23 As System.Windows.Forms.TextBox
    Friend WithEvents RadioButton201 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton20 As System.Windows.Forms.RadioButton
    Friend WithEvents TextBox211 As System.Windows.Forms.TextBox
    Friend WithEvents RadioButton21 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton22 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton5 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton6 As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' ListBox keeps its entries in its Items collection; SelectedIndex is -1 when nothing is
    ''' selected.
    ''' </summary>
    Friend WithEvents ItemBox As System.Windows.Forms.ListBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TextBox13 As System.Windows.Forms.TextBox
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents CheckBox5 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents TextBox_m As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Each ComboBox keeps its own Items list and selection, independent of the other two.
    ''' </summary>
    Friend WithEvents ComboBox5 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox4 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents TextBox7 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox10 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox6 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    ''' <summary>
    ''' TabControl holds the form's TabPage objects and switches which one is visible.
    ''' </summary>
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    ''' <summary>
    ''' OpenFileDialog14 and OpenFileDialog16 are separate instances, so each keeps its own FileName
    ''' and Filter between uses, and ShowDialog returns DialogResult.OK only when the user confirms
    ''' a file.
    ''' </summary>
    Friend WithEvents OpenFileDialog14 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents TextBox26 As System.Windows.Forms.TextBox
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents TextBox48 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox47 As System.Windows.Forms.TextBox
    Friend WithEvents CheckBox42 As System.Windows.Forms.CheckBox
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents TextBox622 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Button fields are WithEvents, so Click handlers attach through Handles clauses naming these
    ''' fields.
    ''' </summary>
    Friend WithEvents Button15 As System.Windows.Forms.Button
    Friend WithEvents Button16 As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog16 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents TextBox623 As System.Windows.Forms.TextBox
    Friend WithEvents Label50 As System.Windows.Forms.Label
    ''' <summary>
    ''' RadioButtons that share one parent container are mutually exclusive, so checking one clears
    ''' the others in that group.
    ''' </summary>
    Friend WithEvents RadioButton121 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton122 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton123 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton46 As System.Windows.Forms.RadioButton
    Friend WithEvents CheckBox9 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox99 As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' CheckBox reports its state through Checked, which starts False unless set otherwise.
    ''' </summary>
    Friend WithEvents CheckBox10 As System.Windows.Forms.CheckBox

End Class
