' Calculates a valve's outlet pressures at five indicator settings, A to E, from a static inlet
' pressure, a residual inlet pressure, a flow rate and a chosen valve body style, then shows the
' results and can log and print them. btnCalculate_Click converts metric input to PSI and GPM and
' validates it. It then interpolates static outlet pressures between table rows and evaluates
' per-flow curve formulas for residual outlet pressures, blending neighbouring flows with
' fGetInterpPercent. Results go into labels, which the CSV log and PrintResults later read as
' text. Every input, unit or body style change runs fClearResults, which blanks those labels and
' hides the print button until the next calculation. Printing builds a list of ParagraphInfo items
' that the PrintDocument handlers copy and use up page by page.
Imports System.Drawing.Printing
Imports System.math
Imports Microsoft.Win32

Public Class form1
    ''' <summary>
    ''' Set True in Load before the saved unit is applied, so from that point on
    ''' btnEnglish_CheckedChanged writes each unit choice to the registry.
    ''' </summary>
    Dim bToFormLoad As Boolean = False
    ''' <summary>
    ''' Sum of validation error codes: 4 for static inlet, 2 for residual inlet, 5 for flow. Each
    ''' code alone is distinct, and every sum of two or three codes (6, 7, 9, 11) is above 5, so the
    ''' Select Case can tell a single error from several.
    ''' </summary>
    Dim iErrorCount As Int16

    'outlet pressure table per static inlet pressure (index 0 = PSI, 1 - 5 = indicator settings A - E)
    Private _50PSI_Array() As Double
    ''' <summary>
    ''' Rows are 50 PSI apart, which is why the interpolation in btnCalculate_Click divides by 50.
    ''' The 50 PSI row is filled but not read there, since validation keeps the static pressure
    ''' above 100.
    ''' </summary>
    Private _100PSI_Array() As Double
    Private _150PSI_Array() As Double
    Private _200PSI_Array() As Double
    Private _250PSI_Array() As Double
    Private _300PSI_Array() As Double
    Private _350PSI_Array() As Double
    Private _400PSI_Array() As Double


    ''' <summary>
    ''' Weight of the lower table flow's curve in a blended residual value. dFlowPercent2 is its
    ''' complement, so the two weights sum to 1.
    ''' </summary>
    Dim dFlowPercent As Double
    Dim dFlowPercent2 As Double

    ''' <summary>
    ''' Table flows in GPM, 50 apart. A flow equal to one of them uses that flow's curves directly;
    ''' a flow between two of them selects a band and is blended.
    ''' </summary>
    Const _50GPM As Int16 = 50
    Const _100GPM As Int16 = 100
    Const _150GPM As Int16 = 150
    Const _200GPM As Int16 = 200
    Const _250GPM As Int16 = 250
    Const _300GPM As Int16 = 300
    Const _350GPM As Int16 = 350
    Const _400GPM As Int16 = 400
    Const _450GPM As Int16 = 450
    Const _500GPM As Int16 = 500


    Dim iValveBodyStyle As Int16

    ''' <summary>
    ''' Validation flags are reset at the start of each calculation; bSOP_Error is set by the outlet
    ''' range checks near the end of btnCalculate_Click.
    ''' </summary>
    Dim bRIP_Error As Boolean
    Dim bSIP_Error As Boolean
    Dim bFR_Error As Boolean
    Dim bSOP_Error As Boolean
    Dim bFlowRate_Error As Boolean

    ''' <summary>
    ''' Inputs in PSI and GPM after any metric conversion. fGetInterpPercent reads dFlowRate
    ''' directly, so this field must be set before any blend is computed.
    ''' </summary>
    Dim dSIP_text As Double
    Dim dRIP_Text As Double
    Dim dFlowRate As Double

    ''' <summary>
    ''' Selecting the whole text on entry lets a typed value replace the old one.
    ''' </summary>
    Private Sub tbSIP_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbSIP.Enter

        tbSIP.SelectAll()

    End Sub

    Private Sub tbRIP_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbRIP.Enter

        tbRIP.SelectAll()
    End Sub

    Private Sub tbFlowRate_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbFlowRate.Enter
        tbFlowRate.SelectAll()

    End Sub

    Private Sub form1_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated

        Me.BringToFront()

    End Sub
    ''' <summary>
    ''' Fills the outlet tables, marks the form as loaded, applies the saved unit choice and sets
    ''' the captions for that unit.
    ''' </summary>
    Private Sub frmPressureCalculator_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Several rows level off near the top, e.g. setting E is 185 or 186 from 250 PSI upward,
        ' so interpolation between such rows gives almost the same value.
        _50PSI_Array = New Double() {50, 15.5, 43, 50, 50, 50}
        _100PSI_Array = New Double() {100, 32, 60, 83.5, 100, 100}
        _150PSI_Array = New Double() {150, 46.5, 75, 98, 126, 150}
        _200PSI_Array = New Double() {200, 61.5, 91, 113, 140, 170}
        _250PSI_Array = New Double() {250, 77, 106, 129, 156, 185}
        _300PSI_Array = New Double() {300, 92, 121, 145, 171, 185}
        _350PSI_Array = New Double() {350, 107, 136, 159, 186, 186}
        _400PSI_Array = New Double() {400, 122, 152, 174, 185, 185}

        ' Set before the saved unit is applied below, so checking btnMetric here is also written
        ' back to the registry.
        bToFormLoad = True

        Dim sPSI_Display As String = ""
        ' A missing key makes GetValue return Nothing, which VB compares as an empty string, so
        ' the form keeps its default unit.
        sPSI_Display = Registry.GetValue("HKEY_CURRENT_USER\Software\Melsarel Brass\URFA Valve Calculator", "PSI", "")

        If sPSI_Display = "BARS" Then
            btnMetric.Checked = True
        End If

        ' The version label text is also printed and written into the CSV title line.
        lblVersion.Text = "Version: " & System.Windows.Forms.Application.ProductVersion
        ' Puts the captions, tooltips and help strings for the current unit in place and blanks
        ' the result labels.
        fClearResults()


    End Sub


    ''' <summary>
    ''' Runs the whole calculation: read and convert input, validate, compute static outlet
    ''' pressures by table interpolation, compute residual outlet pressures from flow curves for the
    ''' selected body style, fill the labels, apply the availability limits, warn, and append a CSV
    ''' row when logging is on. Any exception shows its message and clears the results.
    ''' </summary>
    Private Sub btnCalculate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalculate.Click
        ' Static outlet pressures in PSI at settings A to E. Each stays 0 if no interpolation band
        ' matches.
        Dim dDropS50 As Double
        Dim dDropS100 As Double
        Dim dDropS150 As Double
        Dim dDropS200 As Double
        Dim dDropS250 As Double

        ' Residual outlet pressures in PSI at settings A to E. Each stays 0 when the body style or
        ' flow matches no case, for example when an empty flow box gives flow 0.
        Dim dDropR50 As Double
        Dim dDropR100 As Double
        Dim dDropR150 As Double
        Dim dDropR200 As Double
        Dim dDropR250 As Double


        Try

            ' Closes any print preview left from an earlier result, so it cannot show figures that
            ' no longer match the inputs.
            If frmPrintDialog.IsDisposed = False Then
                frmPrintDialog.Dispose()
            End If


            ' Val reads leading digits and a period and stops at the first other character, so
            ' "1,5" yields 1 and an empty box yields 0.
            dSIP_text = Val(tbSIP.Text)
            dRIP_Text = Val(tbRIP.Text)
            dFlowRate = Val(tbFlowRate.Text)

            ' Metric input is converted once here, so all later tables and formulas work in PSI
            ' and GPM. For example, 10 bar becomes 145.0377 PSI and 1000 LPM becomes about 264.17
            ' GPM.
            If btnMetric.Checked Then
                dSIP_text = dSIP_text * 14.50377
                dRIP_Text = dRIP_Text * 14.50377
                dFlowRate = dFlowRate / 3.785412

            End If

            iErrorCount = 0
            bSIP_Error = False
            bRIP_Error = False
            bFlowRate_Error = False

            ' Static pressure must be above 100 and at most 400 PSI, which keeps it inside the
            ' interpolation bands below.
            If dSIP_text <= 100 Or dSIP_text > 400 Then
                bSIP_Error = True
                iErrorCount = iErrorCount + 4
            End If

            If dRIP_Text < 100 Or dRIP_Text > 400 Then
                bRIP_Error = True
                iErrorCount = iErrorCount + 2
            End If

            ' An empty flow box is not flagged: Val gives 0 and the text test is False, so the
            ' calculation goes on with flow 0.
            If (dFlowRate < _50GPM Or dFlowRate > _500GPM) And tbFlowRate.Text <> "" Then
                bFlowRate_Error = True
                iErrorCount = iErrorCount + 5
            End If

            ' Because the codes sum to unique values, any total above 5 means at least two inputs
            ' failed; static and flow errors together give 9.
            Select Case iErrorCount
                Case Is > 5
                    ' With several errors, focus goes to the static inlet box first.
                    MsgBox("There are multiple input errors." & Chr(13) & "Verify correct input data." & Chr(13) & "Mouse over each input for help with data input", MsgBoxStyle.Information)
                    tbSIP.Focus()
                    tbSIP.SelectAll()
                    Exit Sub

                Case 5
                    If btnMetric.Checked() = True Then
                        MsgBox("Flow Rate Value must be between 190 and 1892 LPM")
                        tbFlowRate.Focus()
                        tbFlowRate.SelectAll()
                        Exit Sub
                    Else
                        MsgBox("Flow Rate Value must be between 50 and 500 GPM")
                        tbFlowRate.Focus()
                        tbFlowRate.SelectAll()
                        Exit Sub


                    End If
                Case 2
                    If btnMetric.Checked Then
                        MsgBox("RIP Value must be between 6.8948 and 27.579 BARS")
                        tbRIP.Focus()
                        tbRIP.SelectAll()
                        Exit Sub
                    Else
                        MsgBox("RIP Value must be between 100 and 400 PSI")
                        tbRIP.Focus()
                        tbRIP.SelectAll()
                        Exit Sub

                    End If
                ' Unlike the other single-error cases, this case leaves focus where it is.
                Case 4
                    If btnMetric.Checked Then
                        MsgBox("SIP Value must be between 6.8948 and 27.579 BARS")
                        Exit Sub
                    Else
                        MsgBox("SIP Value must be between 100 and 400 PSI")
                        Exit Sub
                    End If

            End Select

            ' Compares the raw box values, which are in the same unit, so the order check works in
            ' PSI or bar alike. Equal values are rejected too.
            If Val(tbSIP.Text) <= Val(tbRIP.Text) Then
                MsgBox("RIP Value must be less than the SIP value")
                tbRIP.Focus()
                tbRIP.SelectAll()
                Exit Sub
            End If

            ' Only warns: the calculation goes on with the values Val already read, which stop at
            ' the comma. The key filter blocks typed commas, so this case comes from pasted text.
            If InStr(tbSIP.Text, ",") > 0 Or InStr(tbRIP.Text, ",") > 0 Or InStr(tbFlowRate.Text, ",") > 0 Then
                MsgBox("Use a period to designate decimal numbers. Commas will generate incorrect values.")
            End If

            ' Linear interpolation between the two rows that bracket the static pressure. With 120
            ' PSI, setting A is (120 - 100) * (46.5 - 32) / 50 + 32 = 37.8. Validation keeps the
            ' value in the range above 100 up to 400, so one band always matches.
            Select Case dSIP_text

                ' The upper bound is the next table pressure. Select Case takes the first case that
                ' matches, so an exact 150 ends this band, where the interpolation gives that row's
                ' values. A static pressure of exactly 100 never reaches here because validation
                ' rejects it.
                Case _100PSI_Array(0) To _150PSI_Array(0) 'above 100 PSI up to 150 PSI'

                    ' For each setting, the distance into the band is multiplied by that column's
                    ' rise over 50 PSI and added to the lower row's value.
                    dDropS50 = (dSIP_text - _100PSI_Array(0)) * (_150PSI_Array(1) - _100PSI_Array(1)) / 50 + _100PSI_Array(1)
                    dDropS100 = (dSIP_text - _100PSI_Array(0)) * (_150PSI_Array(2) - _100PSI_Array(2)) / 50 + _100PSI_Array(2)
                    dDropS150 = (dSIP_text - _100PSI_Array(0)) * (_150PSI_Array(3) - _100PSI_Array(3)) / 50 + _100PSI_Array(3)
                    dDropS200 = (dSIP_text - _100PSI_Array(0)) * (_150PSI_Array(4) - _100PSI_Array(4)) / 50 + _100PSI_Array(4)
                    dDropS250 = (dSIP_text - _100PSI_Array(0)) * (_150PSI_Array(5) - _100PSI_Array(5)) / 50 + _100PSI_Array(5)

                Case _150PSI_Array(0) To _200PSI_Array(0) 'above 150 PSI up to 200 PSI'

                    dDropS50 = (dSIP_text - _150PSI_Array(0)) * (_200PSI_Array(1) - _150PSI_Array(1)) / 50 + _150PSI_Array(1)
                    dDropS100 = (dSIP_text - _150PSI_Array(0)) * (_200PSI_Array(2) - _150PSI_Array(2)) / 50 + _150PSI_Array(2)
                    dDropS150 = (dSIP_text - _150PSI_Array(0)) * (_200PSI_Array(3) - _150PSI_Array(3)) / 50 + _150PSI_Array(3)
                    dDropS200 = (dSIP_text - _150PSI_Array(0)) * (_200PSI_Array(4) - _150PSI_Array(4)) / 50 + _150PSI_Array(4)
                    dDropS250 = (dSIP_text - _150PSI_Array(0)) * (_200PSI_Array(5) - _150PSI_Array(5)) / 50 + _150PSI_Array(5)

                Case _200PSI_Array(0) To _250PSI_Array(0) 'above 200 PSI up to 250 PSI'
                    dDropS50 = (dSIP_text - _200PSI_Array(0)) * (_250PSI_Array(1) - _200PSI_Array(1)) / 50 + _200PSI_Array(1)
                    dDropS100 = (dSIP_text - _200PSI_Array(0)) * (_250PSI_Array(2) - _200PSI_Array(2)) / 50 + _200PSI_Array(2)
                    dDropS150 = (dSIP_text - _200PSI_Array(0)) * (_250PSI_Array(3) - _200PSI_Array(3)) / 50 + _200PSI_Array(3)
                    dDropS200 = (dSIP_text - _200PSI_Array(0)) * (_250PSI_Array(4) - _200PSI_Array(4)) / 50 + _200PSI_Array(4)
                    dDropS250 = (dSIP_text - _200PSI_Array(0)) * (_250PSI_Array(5) - _200PSI_Array(5)) / 50 + _200PSI_Array(5)

                Case _250PSI_Array(0) To _300PSI_Array(0) 'above 250 PSI up to 300 PSI'
                    dDropS50 = (dSIP_text - _250PSI_Array(0)) * (_300PSI_Array(1) - _250PSI_Array(1)) / 50 + _250PSI_Array(1)
                    dDropS100 = (dSIP_text - _250PSI_Array(0)) * (_300PSI_Array(2) - _250PSI_Array(2)) / 50 + _250PSI_Array(2)
                    dDropS150 = (dSIP_text - _250PSI_Array(0)) * (_300PSI_Array(3) - _250PSI_Array(3)) / 50 + _250PSI_Array(3)
                    dDropS200 = (dSIP_text - _250PSI_Array(0)) * (_300PSI_Array(4) - _250PSI_Array(4)) / 50 + _250PSI_Array(4)
                    dDropS250 = (dSIP_text - _250PSI_Array(0)) * (_300PSI_Array(5) - _250PSI_Array(5)) / 50 + _250PSI_Array(5)

                Case _300PSI_Array(0) To _350PSI_Array(0) 'above 300 PSI up to 350 PSI'
                    dDropS50 = (dSIP_text - _300PSI_Array(0)) * (_350PSI_Array(1) - _300PSI_Array(1)) / 50 + _300PSI_Array(1)
                    dDropS100 = (dSIP_text - _300PSI_Array(0)) * (_350PSI_Array(2) - _300PSI_Array(2)) / 50 + _300PSI_Array(2)
                    dDropS150 = (dSIP_text - _300PSI_Array(0)) * (_350PSI_Array(3) - _300PSI_Array(3)) / 50 + _300PSI_Array(3)
                    dDropS200 = (dSIP_text - _300PSI_Array(0)) * (_350PSI_Array(4) - _300PSI_Array(4)) / 50 + _300PSI_Array(4)
                    dDropS250 = (dSIP_text - _300PSI_Array(0)) * (_350PSI_Array(5) - _300PSI_Array(5)) / 50 + _300PSI_Array(5)


                ' The top band reaches 400 only for exactly 400, which gives the 400 PSI row's
                ' values unchanged.
                Case _350PSI_Array(0) To _400PSI_Array(0)
                    dDropS50 = (dSIP_text - _350PSI_Array(0)) * (_400PSI_Array(1) - _350PSI_Array(1)) / 50 + _350PSI_Array(1)
                    dDropS100 = (dSIP_text - _350PSI_Array(0)) * (_400PSI_Array(2) - _350PSI_Array(2)) / 50 + _350PSI_Array(2)
                    dDropS150 = (dSIP_text - _350PSI_Array(0)) * (_400PSI_Array(3) - _350PSI_Array(3)) / 50 + _350PSI_Array(3)
                    dDropS200 = (dSIP_text - _350PSI_Array(0)) * (_400PSI_Array(4) - _350PSI_Array(4)) / 50 + _350PSI_Array(4)
                    dDropS250 = (dSIP_text - _350PSI_Array(0)) * (_400PSI_Array(5) - _350PSI_Array(5)) / 50 + _350PSI_Array(5)
            End Select


            ' Both body-style prefixes tested here share one set of curves. Each table flow has
            ' five formulas, one per setting A to E, that turn residual inlet pressure into
            ' residual outlet pressure. Depending on setting and flow, a formula is linear, a
            ' power, or a logarithm.
            If cmbValveBodyStyle.Text.StartsWith("URFA-20-2.5") Or cmbValveBodyStyle.Text.StartsWith("URFA-25-2.5") Then


                ' Exact table flows use their own curves. This is a Double equality test, so a
                ' converted metric flow rarely lands here and is usually blended in Case Else.
                Select Case dFlowRate
                    Case _50GPM
                        ' At 50 GPM with a residual inlet of 150 PSI, setting A gives (150 -
                        ' 8.7067) / 3.4242, about 41.26 PSI.
                        dDropR50 = (dRIP_Text - 8.7067) / 3.4242
                        dDropR100 = (dRIP_Text + 33.463) / 3.1128
                        dDropR150 = (dRIP_Text + 123.33) / 3.3333
                        ' Power form: at 150 PSI, (150 / 0.0254) ^ 0.5342 is about 103.4.
                        dDropR200 = (dRIP_Text / 0.0254) ^ 0.5342165713980448
                        ' Log is the natural logarithm from System.Math. At 150 PSI, Log(150 /
                        ' 26.816) / 0.0135 is about 127.5.
                        dDropR250 = Log((dRIP_Text / 26.816)) / 0.0135

                    Case _100GPM
                        dDropR50 = (dRIP_Text - 6.6161) / 3.4471
                        dDropR100 = (dRIP_Text + 35.208) / 3.2398
                        dDropR150 = (dRIP_Text + 109.63) / 3.4469
                        dDropR200 = (dRIP_Text / 0.0637) ^ 0.590911776871713
                        dDropR250 = Log((dRIP_Text) / 28.438) / 0.0136

                    Case _150GPM
                        dDropR50 = (dRIP_Text - 5.7667) / 3.4439
                        dDropR100 = (dRIP_Text + 36.687) / 3.3716
                        dDropR150 = (dRIP_Text / 0.2508) ^ 0.674900452183303
                        dDropR200 = Log((dRIP_Text) / 36.232) / 0.0148
                        dDropR250 = Log((dRIP_Text) / 30.284) / 0.0136

                    Case _200GPM
                        dDropR50 = (dRIP_Text - 21.019) / 3.4353
                        dDropR100 = (dRIP_Text + 8.849) / 3.1079
                        dDropR150 = (dRIP_Text / 0.72) ^ 0.7888923950773115
                        dDropR200 = Log((dRIP_Text) / 41.4) / 0.0142

                        dDropR250 = Log((dRIP_Text) / 33.731) / 0.0136

                    Case _250GPM
                        dDropR50 = (dRIP_Text - 36.547) / 3.4195
                        dDropR100 = (dRIP_Text - 15.174) / 2.8789
                        dDropR150 = (dRIP_Text + 12.162) / 2.7027
                        dDropR200 = (dRIP_Text / 0.5135) ^ 0.7763372408974458

                        dDropR250 = Log((dRIP_Text) / 37.576) / 0.0136

                    Case _300GPM
                        dDropR50 = (dRIP_Text - 60.036) / 3.211
                        dDropR100 = (dRIP_Text - 32.458) / 2.8357
                        dDropR150 = (dRIP_Text - 4.1667) / 2.7778
                        dDropR200 = (dRIP_Text / 1.0173) ^ 0.8583690987124464

                        dDropR250 = Log((dRIP_Text) / 46.255) / 0.0126

                    Case _350GPM
                        dDropR50 = (dRIP_Text - 83.811) / 2.9724
                        dDropR100 = (dRIP_Text - 51.295) / 2.7903
                        dDropR150 = (dRIP_Text - 21.429) / 2.8571
                        dDropR200 = Log((dRIP_Text) / 57.029) / 0.0142

                        dDropR250 = Log((dRIP_Text) / 55.599) / 0.0117

                    Case _400GPM
                        ' At 400 GPM with 200 PSI residual inlet, setting A gives (200 - 100) /
                        ' 3.2258, about 31.0.
                        dDropR50 = (dRIP_Text - 100) / 3.2258
                        dDropR100 = (dRIP_Text - 43.103) / 3.4483
                        dDropR150 = (dRIP_Text - 39.394) / 3.0303
                        dDropR200 = Log((dRIP_Text) / 74.539) / 0.0128

                        dDropR250 = Log((dRIP_Text) / 61.046) / 0.012

                    Case _450GPM
                        dDropR50 = (dRIP_Text - 137.5) / 3.125
                        dDropR100 = (dRIP_Text - 96.875) / 3.125
                        dDropR150 = (dRIP_Text - 77.143) / 2.8571
                        dDropR200 = Log((dRIP_Text) / 95.915) / 0.0105

                        dDropR250 = Log((dRIP_Text) / 81.093) / 0.0099

                    Case _500GPM
                        dDropR50 = (dRIP_Text - 167.7) / 3.2258
                        dDropR100 = (dRIP_Text - 140) / 3.3333
                        dDropR150 = (dRIP_Text - 90) / 3.3333
                        dDropR200 = Log((dRIP_Text) / 107.51) / 0.0107

                        dDropR250 = Log((dRIP_Text) / 99.091) / 0.0085

                    ' Each band blends the curves of its two bounding flows, using the same
                    ' coefficients as the exact cases above. A flow of 0 from an empty box matches
                    ' no band and leaves every residual value at 0.
                    Case Else
                        Select Case dFlowRate
                            ' Each band runs up to the next table flow, so a flow just below it,
                            ' such as 378.54 LPM = 99.9997 GPM, still gets a band. An exact table
                            ' flow has already been caught by the cases above.
                            Case _50GPM To _100GPM
                                ' A flow of 60 GPM gives (100 - 60) / (100 - 50) = 0.8, so 80% of
                                ' the 50 GPM curve and 20% of the 100 GPM curve.
                                dFlowPercent = fGetInterpPercent(_50GPM, _100GPM)
                                dFlowPercent2 = 1 - dFlowPercent

                                ' The first term is the lower flow's formula and the second the
                                ' upper flow's. Their coefficients must stay identical to the
                                ' matching exact cases, otherwise results would jump when the flow
                                ' reaches a table value.
                                dDropR50 = ((dRIP_Text - 8.7067) / 3.4242 * dFlowPercent) + ((dRIP_Text - 6.6161) / 3.4471 * dFlowPercent2)
                                dDropR100 = ((dRIP_Text + 33.463) / 3.1128 * dFlowPercent) + ((dRIP_Text + 35.208) / 3.2398 * dFlowPercent2)
                                dDropR150 = ((dRIP_Text + 123.33) / 3.3333 * dFlowPercent) + ((dRIP_Text + 109.63) / 3.4469 * dFlowPercent2)
                                dDropR200 = ((dRIP_Text / 0.0254) ^ 0.5342165713980448 * dFlowPercent) + ((dRIP_Text / 0.0637) ^ 0.590911776871713 * dFlowPercent2)

                                dDropR250 = (Log((dRIP_Text) / 26.816) / 0.0135 * dFlowPercent) + (Log((dRIP_Text) / 28.438) / 0.0136 * dFlowPercent2)

                            Case _100GPM To _150GPM
                                dFlowPercent = fGetInterpPercent(_100GPM, _150GPM)
                                dFlowPercent2 = 1 - dFlowPercent

                                dDropR50 = ((dRIP_Text - 6.6161) / 3.4471 * dFlowPercent) + ((dRIP_Text - 5.7667) / 3.4439 * dFlowPercent2)
                                dDropR100 = ((dRIP_Text + 35.208) / 3.2398 * dFlowPercent) + ((dRIP_Text + 36.687) / 3.3716 * dFlowPercent2)
                                ' Across this band the curve form changes at settings C and D, so
                                ' a linear or power formula is blended with a power or log
                                ' formula.
                                dDropR150 = ((dRIP_Text + 109.63) / 3.4469 * dFlowPercent) + ((dRIP_Text / 0.2508) ^ 0.674900452183303 * dFlowPercent2)
                                dDropR200 = ((dRIP_Text / 0.0637) ^ 0.590911776871713 * dFlowPercent) + (Log((dRIP_Text) / 36.232) / 0.0148 * dFlowPercent2)

                                dDropR250 = (Log((dRIP_Text) / 28.438) / 0.0136 * dFlowPercent) + (Log((dRIP_Text) / 30.284) / 0.0136 * dFlowPercent2)

                            Case _150GPM To _200GPM
                                dFlowPercent = fGetInterpPercent(_150GPM, _200GPM)
                                dFlowPercent2 = 1 - dFlowPercent

                                dDropR50 = ((dRIP_Text - 5.7667) / 3.4439 * dFlowPercent) + ((dRIP_Text - 21.019) / 3.4353 * dFlowPercent2)
                                dDropR100 = ((dRIP_Text + 36.687) / 3.3716 * dFlowPercent) + ((dRIP_Text + 8.849) / 3.1079 * dFlowPercent2)
                                dDropR150 = ((dRIP_Text / 0.2508) ^ 0.674900452183303 * dFlowPercent) + ((dRIP_Text / 0.72) ^ 0.7888923950773115 * dFlowPercent2)
                                dDropR200 = (Log((dRIP_Text) / 36.232) / 0.0148 * dFlowPercent) + (Log((dRIP_Text) / 41.4) / 0.0142 * dFlowPercent2)

                                dDropR250 = (Log((dRIP_Text) / 30.284) / 0.0136 * dFlowPercent) + (Log((dRIP_Text) / 33.731) / 0.0136 * dFlowPercent2)


                            Case _200GPM To _250GPM
                                dFlowPercent = fGetInterpPercent(_200GPM, _250GPM)
                                dFlowPercent2 = 1 - dFlowPercent

                                dDropR50 = ((dRIP_Text - 21.019) / 3.4353 * dFlowPercent) + ((dRIP_Text - 36.547) / 3.4195 * dFlowPercent2)
                                dDropR100 = ((dRIP_Text + 8.849) / 3.1079 * dFlowPercent) + ((dRIP_Text - 15.174) / 2.8789 * dFlowPercent2)
                                dDropR150 = ((dRIP_Text / 0.72) ^ 0.7888923950773115 * dFlowPercent) + ((dRIP_Text + 12.162) / 2.7027 * dFlowPercent2)
                                ' At setting D a log curve at 200 GPM is blended with a power
                                ' curve at 250 GPM.
                                dDropR200 = ((Log((dRIP_Text) / 41.4) / 0.0142 * dFlowPercent) + ((dRIP_Text / 0.5135) ^ 0.7763372408974458 * dFlowPercent2))

                                dDropR250 = (Log((dRIP_Text) / 33.731) / 0.0136 * dFlowPercent) + (Log((dRIP_Text) / 37.576) / 0.0136 * dFlowPercent2)


                            Case _250GPM To _300GPM
                                dFlowPercent = fGetInterpPercent(_250GPM, _300GPM)
                                dFlowPercent2 = 1 - dFlowPercent

                                dDropR50 = ((dRIP_Text - 36.547) / 3.4195 * dFlowPercent) + ((dRIP_Text - 60.036) / 3.211 * dFlowPercent2)
                                dDropR100 = ((dRIP_Text - 15.174) / 2.8789 * dFlowPercent) + ((dRIP_Text - 32.458) / 2.8357 * dFlowPercent2)
                                dDropR150 = ((dRIP_Text + 12.162) / 2.7027 * dFlowPercent) + ((dRIP_Text - 4.1667) / 2.7778 * dFlowPercent2)
                                dDropR200 = ((dRIP_Text / 0.5135) ^ 0.7763372408974458 * dFlowPercent) + ((dRIP_Text / 1.0173) ^ 0.8583690987124464 * dFlowPercent2)

                                dDropR250 = (Log((dRIP_Text) / 37.576) / 0.0136 * dFlowPercent) + (Log((dRIP_Text) / 46.255) / 0.0126 * dFlowPercent2)

                            Case _300GPM To _350GPM
                                dFlowPercent = fGetInterpPercent(_300GPM, _350GPM)
                                dFlowPercent2 = 1 - dFlowPercent

                                dDropR50 = ((dRIP_Text - 60.036) / 3.211 * dFlowPercent) + ((dRIP_Text - 83.811) / 2.9724 * dFlowPercent2)
                                dDropR100 = ((dRIP_Text - 32.458) / 2.8357 * dFlowPercent) + ((dRIP_Text - 51.295) / 2.7903 * dFlowPercent2)
                                dDropR150 = ((dRIP_Text - 4.1667) / 2.7778 * dFlowPercent) + ((dRIP_Text - 21.429) / 2.8571 * dFlowPercent2)
                                dDropR200 = ((dRIP_Text / 1.0173) ^ 0.8583690987124464 * dFlowPercent) + (Log((dRIP_Text) / 57.029) / 0.0142 * dFlowPercent2)

                                dDropR250 = (Log((dRIP_Text) / 46.255) / 0.0126 * dFlowPercent) + (Log((dRIP_Text) / 55.599) / 0.0117 * dFlowPercent2)

                            Case _350GPM To _400GPM
                                dFlowPercent = fGetInterpPercent(_350GPM, _400GPM)
                                dFlowPercent2 = 1 - dFlowPercent

                                dDropR50 = ((dRIP_Text - 83.811) / 2.9724 * dFlowPercent) + ((dRIP_Text - 100) / 3.2258 * dFlowPercent2)
                                dDropR100 = ((dRIP_Text - 51.295) / 2.7903 * dFlowPercent) + ((dRIP_Text - 43.103) / 3.4483 * dFlowPercent2)

                                dDropR150 = ((dRIP_Text - 21.429) / 2.8571 * dFlowPercent) + ((dRIP_Text - 39.394) / 3.0303 * dFlowPercent2)
                                dDropR200 = (Log((dRIP_Text) / 57.029) / 0.0142 * dFlowPercent) + (Log((dRIP_Text) / 74.539) / 0.0128 * dFlowPercent2)

                                dDropR250 = (Log((dRIP_Text) / 55.599) / 0.0117 * dFlowPercent) + (Log((dRIP_Text) / 61.046) / 0.012 * dFlowPercent2)

                            ' Bands above 350 GPM are computed in full, even where the
                            ' availability checks further down later replace the labels for low
                            ' residual pressures.
                            Case _400GPM To _450GPM
                                dFlowPercent = fGetInterpPercent(_400GPM, _450GPM)
                                dFlowPercent2 = 1 - dFlowPercent

                                dDropR50 = ((dRIP_Text - 100) / 3.2258 * dFlowPercent) + ((dRIP_Text - 137.5) / 3.125 * dFlowPercent2)
                                dDropR100 = ((dRIP_Text - 43.103) / 3.4483 * dFlowPercent) + ((dRIP_Text - 96.875) / 3.125 * dFlowPercent2)
                                dDropR150 = ((dRIP_Text - 39.394) / 3.0303 * dFlowPercent) + ((dRIP_Text - 77.143) / 2.8571 * dFlowPercent2)
                                dDropR200 = (Log((dRIP_Text) / 74.539) / 0.0128 * dFlowPercent) + (Log((dRIP_Text) / 95.915) / 0.0105 * dFlowPercent2)


                                dDropR250 = (Log((dRIP_Text) / 61.046) / 0.012 * dFlowPercent) + (Log((dRIP_Text) / 81.093) / 0.0099 * dFlowPercent2)
                            ' Exactly 500 GPM is caught as an exact case, and flows above 500 fail
                            ' validation, so this is the last band.
                            Case _450GPM To _500GPM
                                dFlowPercent = fGetInterpPercent(_450GPM, _500GPM)
                                dFlowPercent2 = 1 - dFlowPercent


                                dDropR50 = ((dRIP_Text - 137.5) / 3.125 * dFlowPercent) + ((dRIP_Text - 167.7) / 3.2258 * dFlowPercent2)
                                dDropR100 = ((dRIP_Text - 96.875) / 3.125 * dFlowPercent) + ((dRIP_Text - 140) / 3.3333 * dFlowPercent2)
                                dDropR150 = ((dRIP_Text - 77.143) / 2.8571 * dFlowPercent) + ((dRIP_Text - 90) / 3.3333 * dFlowPercent2)
                                dDropR200 = (Log((dRIP_Text) / 95.915) / 0.0105 * dFlowPercent) + (Log((dRIP_Text) / 107.51) / 0.0107 * dFlowPercent2)


                                dDropR250 = (Log((dRIP_Text) / 81.093) / 0.0099 * dFlowPercent) + (Log((dRIP_Text) / 99.091) / 0.0085 * dFlowPercent2)
                        End Select



                End Select
            End If


            ' Exact text match on one full style name, unlike the prefix tests above; this style
            ' has its own coefficients. If neither test matches, the residual values stay 0.
            If cmbValveBodyStyle.Text = "URFA-20S-2.5 (IN-LINE BODY)" Then
                ' Same layout as the block above: exact table flows first, then blended bands.
                Select Case dFlowRate
                    Case _50GPM
                        dDropR50 = (dRIP_Text - 5.633) / 3.4366
                        dDropR100 = (dRIP_Text + 33.463) / 3.1128
                        dDropR150 = (dRIP_Text + 121.07) / 3.4095
                        ' At 150 PSI, Log(150 / 28.792) / 0.0158 is about 104.5.
                        dDropR200 = Log((dRIP_Text / 28.792)) / 0.0158

                        dDropR250 = Log(dRIP_Text / 25.379) / 0.0142

                    Case _100GPM
                        dDropR50 = (dRIP_Text - 7.806) / 3.4891
                        dDropR100 = (dRIP_Text + 28.693) / 3.1457
                        dDropR150 = (dRIP_Text + 100.98) / 3.2966
                        dDropR200 = Log((dRIP_Text / 32.368)) / 0.0153
                        dDropR250 = Log((dRIP_Text / 28.504)) / 0.0137

                    Case _150GPM
                        dDropR50 = (dRIP_Text - 10.156) / 3.5414
                        dDropR100 = (dRIP_Text + 23.451) / 3.174
                        dDropR150 = (dRIP_Text + 82.915) / 3.2004
                        dDropR200 = Log((dRIP_Text / 36.179)) / 0.0148
                        dDropR250 = Log((dRIP_Text / 31.799)) / 0.0133

                    Case _200GPM
                        dDropR50 = (dRIP_Text - 14.651) / 3.544
                        dDropR100 = (dRIP_Text + 3.3762) / 3.0219
                        dDropR150 = (dRIP_Text + 55.544) / 3.0641
                        dDropR200 = Log((dRIP_Text / 41.61)) / 0.0142
                        dDropR250 = Log((dRIP_Text / 34.771)) / 0.0134


                    Case _250GPM
                        dDropR50 = (dRIP_Text - 20.045) / 3.5285
                        dDropR100 = (dRIP_Text - 15.174) / 2.8789
                        dDropR150 = (dRIP_Text + 29.932) / 2.9328
                        dDropR200 = Log((dRIP_Text / 47.338)) / 0.0135
                        dDropR250 = Log((dRIP_Text / 38.08)) / 0.0134


                    Case _300GPM
                        dDropR50 = (dRIP_Text - 39.032) / 3.3659
                        dDropR100 = (dRIP_Text - 23.831) / 2.9997
                        dDropR150 = (dRIP_Text - 12.477) / 2.9094
                        dDropR200 = Log((dRIP_Text / 51.9787)) / 0.0136
                        dDropR250 = Log((dRIP_Text / 45.38)) / 0.0128

                    Case _350GPM
                        dDropR50 = (dRIP_Text - 67.3082) / 3.0325
                        dDropR100 = (dRIP_Text - 51.295) / 2.7903
                        dDropR150 = (dRIP_Text - 22.726) / 2.6703
                        dDropR200 = Log((dRIP_Text / 57.604)) / 0.0134
                        dDropR250 = Log((dRIP_Text / 53.712)) / 0.0122

                    Case _400GPM
                        dDropR50 = (dRIP_Text - 86.557) / 2.9934
                        dDropR100 = (dRIP_Text - 72.973) / 2.7027
                        dDropR150 = (dRIP_Text - 58.148) / 2.5377
                        dDropR200 = Log((dRIP_Text / 66.673)) / 0.0137
                        dDropR250 = Log((dRIP_Text / 51.774)) / 0.0134


                    Case _450GPM
                        dDropR50 = (dRIP_Text - 106.37) / 2.929
                        dDropR100 = (dRIP_Text - 88.889) / 2.7778
                        dDropR150 = (dRIP_Text - 90.357) / 2.4151
                        dDropR200 = Log((dRIP_Text / 78.479)) / 0.0132
                        dDropR250 = Log((dRIP_Text / 60.193)) / 0.0125

                    Case _500GPM
                        dDropR50 = (dRIP_Text - 133.17) / 2.8333
                        dDropR100 = (dRIP_Text - 119.49) / 2.6545
                        dDropR150 = (dRIP_Text - 101.36) / 2.5946
                        dDropR200 = Log((dRIP_Text / 107.51)) / 0.0107
                        dDropR250 = Log((dRIP_Text / 99.091)) / 0.0085

                    Case Else
                        Select Case dFlowRate
                            Case _50GPM To _100GPM
                                ' A flow of 75 GPM gives (100 - 75) / 50 = 0.5, an even blend of
                                ' the 50 and 100 GPM curves.
                                dFlowPercent = fGetInterpPercent(_50GPM, _100GPM)
                                dFlowPercent2 = 1 - dFlowPercent
                                dDropR50 = ((dRIP_Text - 5.633) / 3.4366 * dFlowPercent) + ((dRIP_Text - 7.806) / 3.4891 * dFlowPercent2)
                                dDropR100 = ((dRIP_Text + 33.463) / 3.1128 * dFlowPercent) + ((dRIP_Text + 28.693) / 3.1457 * dFlowPercent2)
                                dDropR150 = ((dRIP_Text + 121.07) / 3.4095 * dFlowPercent) + ((dRIP_Text + 100.98) / 3.2966 * dFlowPercent2)
                                dDropR200 = (Log((dRIP_Text / 28.792)) / 0.0158 * dFlowPercent) + (Log((dRIP_Text / 32.368)) / 0.0153 * dFlowPercent2)
                                dDropR250 = (Log((dRIP_Text / 25.379)) / 0.0142 * dFlowPercent) + (Log((dRIP_Text / 28.504)) / 0.0137 * dFlowPercent2)

                            Case _100GPM To _150GPM
                                dFlowPercent = fGetInterpPercent(_100GPM, _150GPM)
                                dFlowPercent2 = 1 - dFlowPercent
                                dDropR50 = ((dRIP_Text - 7.806) / 3.4891 * dFlowPercent) + ((dRIP_Text - 10.156) / 3.5414 * dFlowPercent2)
                                dDropR100 = ((dRIP_Text + 28.693) / 3.1457 * dFlowPercent) + ((dRIP_Text + 23.451) / 3.174 * dFlowPercent2)
                                dDropR150 = ((dRIP_Text + 100.98) / 3.2966 * dFlowPercent) + ((dRIP_Text + 82.915) / 3.2004 * dFlowPercent2)
                                dDropR200 = (Log((dRIP_Text / 32.368)) / 0.0153 * dFlowPercent) + (Log((dRIP_Text / 36.179)) / 0.0148 * dFlowPercent2)
                                dDropR250 = (Log((dRIP_Text / 28.504)) / 0.0137 * dFlowPercent) + (Log((dRIP_Text / 31.799)) / 0.0133 * dFlowPercent2)

                            Case _150GPM To _200GPM
                                dFlowPercent = fGetInterpPercent(_150GPM, _200GPM)
                                dFlowPercent2 = 1 - dFlowPercent
                                dDropR50 = ((dRIP_Text - 10.156) / 3.5414 * dFlowPercent) + ((dRIP_Text - 14.651) / 3.544 * dFlowPercent2)
                                dDropR100 = ((dRIP_Text + 23.451) / 3.174 * dFlowPercent) + ((dRIP_Text + 3.3762) / 3.0219 * dFlowPercent2)
                                dDropR150 = ((dRIP_Text + 82.915) / 3.2004 * dFlowPercent) + ((dRIP_Text + 55.544) / 3.0641 * dFlowPercent2)
                                dDropR200 = (Log((dRIP_Text / 36.179)) / 0.0148 * dFlowPercent) + (Log((dRIP_Text / 41.61)) / 0.0142 * dFlowPercent2)
                                dDropR250 = (Log((dRIP_Text / 31.799)) / 0.0133 * dFlowPercent) + (Log((dRIP_Text / 34.771)) / 0.0134 * dFlowPercent2)

                            Case _200GPM To _250GPM
                                dFlowPercent = fGetInterpPercent(_200GPM, _250GPM)
                                dFlowPercent2 = 1 - dFlowPercent
                                dDropR50 = ((dRIP_Text - 14.651) / 3.544 * dFlowPercent) + ((dRIP_Text - 20.045) / 3.5285 * dFlowPercent2)
                                dDropR100 = ((dRIP_Text + 3.3762) / 3.0219 * dFlowPercent) + ((dRIP_Text - 15.174) / 2.8789 * dFlowPercent2)
                                dDropR150 = ((dRIP_Text + 55.544) / 3.0641 * dFlowPercent) + ((dRIP_Text + 29.932) / 2.9328 * dFlowPercent2)
                                dDropR200 = (Log((dRIP_Text / 41.61)) / 0.0142 * dFlowPercent) + (Log((dRIP_Text / 47.338)) / 0.0135 * dFlowPercent2)
                                dDropR250 = (Log((dRIP_Text / 34.771)) / 0.0134 * dFlowPercent) + (Log((dRIP_Text / 38.08)) / 0.0134 * dFlowPercent2)

                            Case _250GPM To _300GPM
                                dFlowPercent = fGetInterpPercent(_250GPM, _300GPM)
                                dFlowPercent2 = 1 - dFlowPercent
                                dDropR50 = ((dRIP_Text - 20.045) / 3.5285 * dFlowPercent) + ((dRIP_Text - 39.032) / 3.3659 * dFlowPercent2)

                                dDropR100 = ((dRIP_Text - 15.174) / 2.8789 * dFlowPercent) + ((dRIP_Text - 23.831) / 2.9997 * dFlowPercent2)
                                dDropR150 = ((dRIP_Text + 29.932) / 2.9328 * dFlowPercent) + ((dRIP_Text - 12.477) / 2.9094 * dFlowPercent2)
                                dDropR200 = (Log((dRIP_Text / 47.338)) / 0.0135 * dFlowPercent) + (Log((dRIP_Text / 51.9787)) / 0.0136 * dFlowPercent2)
                                dDropR250 = (Log((dRIP_Text / 38.08)) / 0.0134 * dFlowPercent) + (Log((dRIP_Text / 45.38)) / 0.0128 * dFlowPercent2)

                            Case _300GPM To _350GPM
                                dFlowPercent = fGetInterpPercent(_300GPM, _350GPM)
                                dFlowPercent2 = 1 - dFlowPercent
                                dDropR50 = ((dRIP_Text - 39.032) / 3.3659 * dFlowPercent) + ((dRIP_Text - 67.3082) / 3.0325 * dFlowPercent2)
                                dDropR100 = ((dRIP_Text - 23.831) / 2.9997 * dFlowPercent) + ((dRIP_Text - 51.295) / 2.7903 * dFlowPercent2)
                                dDropR150 = ((dRIP_Text - 12.477) / 2.9094 * dFlowPercent) + ((dRIP_Text - 22.726) / 2.6703 * dFlowPercent2)
                                dDropR200 = (Log((dRIP_Text / 51.9787)) / 0.0136 * dFlowPercent) + (Log((dRIP_Text / 57.604)) / 0.0134 * dFlowPercent2)
                                dDropR250 = (Log((dRIP_Text / 45.38)) / 0.0128 * dFlowPercent) + (Log((dRIP_Text / 53.712)) / 0.0122 * dFlowPercent2)

                            Case _350GPM To _400GPM
                                dFlowPercent = fGetInterpPercent(_350GPM, _400GPM)
                                dFlowPercent2 = 1 - dFlowPercent


                                dDropR50 = ((dRIP_Text - 67.3082) / 3.0325 * dFlowPercent) + ((dRIP_Text - 86.557) / 2.9934 * dFlowPercent2)
                                dDropR100 = ((dRIP_Text - 51.295) / 2.7903 * dFlowPercent) + ((dRIP_Text - 72.973) / 2.7027 * dFlowPercent2)

                                dDropR150 = ((dRIP_Text - 22.726) / 2.6703 * dFlowPercent) + ((dRIP_Text - 58.148) / 2.5377 * dFlowPercent2)
                                dDropR200 = (Log((dRIP_Text / 57.604)) / 0.0134 * dFlowPercent) + (Log((dRIP_Text / 66.673)) / 0.0137 * dFlowPercent2)

                                dDropR250 = (Log((dRIP_Text / 53.712)) / 0.0122 * dFlowPercent) + (Log((dRIP_Text / 51.774)) / 0.0134 * dFlowPercent2)

                            Case _400GPM To _450GPM
                                dFlowPercent = fGetInterpPercent(_400GPM, _450GPM)
                                dFlowPercent2 = 1 - dFlowPercent


                                dDropR50 = ((dRIP_Text - 86.557) / 2.9934 * dFlowPercent) + ((dRIP_Text - 106.37) / 2.929 * dFlowPercent2)
                                dDropR100 = ((dRIP_Text - 72.973) / 2.7027 * dFlowPercent) + ((dRIP_Text - 88.889) / 2.7778 * dFlowPercent2)

                                dDropR150 = ((dRIP_Text - 58.148) / 2.5377 * dFlowPercent) + ((dRIP_Text - 90.357) / 2.4151 * dFlowPercent2)
                                dDropR200 = (Log((dRIP_Text / 66.673)) / 0.0137 * dFlowPercent) + (Log((dRIP_Text / 78.479)) / 0.0132 * dFlowPercent2)

                                dDropR250 = (Log((dRIP_Text / 51.774)) / 0.0134 * dFlowPercent) + (Log((dRIP_Text / 60.193)) / 0.0125 * dFlowPercent2)


                            Case _450GPM To _500GPM
                                dFlowPercent = fGetInterpPercent(_450GPM, _500GPM)
                                dFlowPercent2 = 1 - dFlowPercent


                                dDropR50 = ((dRIP_Text - 106.37) / 2.929 * dFlowPercent) + ((dRIP_Text - 133.17) / 2.8333 * dFlowPercent2)
                                dDropR100 = ((dRIP_Text - 88.889) / 2.7778 * dFlowPercent) + ((dRIP_Text - 119.49) / 2.6545 * dFlowPercent2)

                                dDropR150 = ((dRIP_Text - 90.357) / 2.4151 * dFlowPercent) + ((dRIP_Text - 101.36) / 2.5946 * dFlowPercent2)
                                dDropR200 = (Log((dRIP_Text / 78.479)) / 0.0132 * dFlowPercent) + (Log((dRIP_Text / 107.51)) / 0.0107 * dFlowPercent2)

                                dDropR250 = (Log((dRIP_Text / 60.193)) / 0.0125 * dFlowPercent) + (Log((dRIP_Text / 99.091)) / 0.0085 * dFlowPercent2)
                        End Select


                End Select

            End If

            ' Settings A and B are always shown as numbers; only C to E are checked against the
            ' 175 PSI limit. Metric output multiplies PSI by 0.06894757, so 100 PSI shows as 6.895
            ' bar.
            If btnMetric.Checked = False Then

                lblSOPA.Text = Format(dDropS50, "###.00")
                lblSOPB.Text = Format(dDropS100, "###.00")


                lblROPA.Text = Format(dDropR50, "###.00")
                lblROPB.Text = Format(dDropR100, "###.00")

            Else

                lblSOPA.Text = Format(dDropS50 * 0.06894757, "###.000")
                lblSOPB.Text = Format(dDropS100 * 0.06894757, "###.000")


                lblROPA.Text = Format(dDropR50 * 0.06894757, "###.000")
                lblROPB.Text = Format(dDropR100 * 0.06894757, "###.000")

            End If

            ' The limit test uses the PSI value even in metric mode; 175 × 0.06894757 gives the
            ' 12.0658 bar in the metric warning. The residual label for the same setting is
            ' replaced as well.
            If dDropS150 > 175 Then
                lblSOPC.ForeColor = Color.Red
                lblROPC.ForeColor = Color.Red

                lblSOPC.Text = "Not Available per NFPA"
                lblROPC.Text = "Not Available per NFPA"
                bSOP_Error = True
            Else
                lblSOPC.ForeColor = Color.Black
                lblROPC.ForeColor = Color.Black

                If btnMetric.Checked() Then
                    lblSOPC.Text = Format(dDropS150 * 0.06894757, "###.000")
                    lblROPC.Text = Format(dDropR150 * 0.06894757, "###.000")
                Else
                    lblSOPC.Text = Format(dDropS150, "###.00")
                    lblROPC.Text = Format(dDropR150, "###.00")
                End If

                bSOP_Error = False

            End If

            If dDropS200 > 175 Then
                lblSOPD.ForeColor = Color.Red
                lblROPD.ForeColor = Color.Red

                lblSOPD.Text = "Not Available per NFPA"
                lblROPD.Text = "Not Available per NFPA"
                bSOP_Error = True
            Else
                lblSOPD.ForeColor = Color.Black
                lblROPD.ForeColor = Color.Black

                If btnMetric.Checked() Then
                    lblSOPD.Text = Format(dDropS200 * 0.06894757, "###.000")
                    lblROPD.Text = Format(dDropR200 * 0.06894757, "###.000")
                Else
                    lblSOPD.Text = Format(dDropS200, "###.00")
                    lblROPD.Text = Format(dDropR200, "###.00")
                End If
                bSOP_Error = False
            End If

            If dDropS250 > 175 Then
                lblSOPE.ForeColor = Color.Red
                lblROPE.ForeColor = Color.Red

                lblSOPE.Text = "Not Available per NFPA"
                lblROPE.Text = "Not Available per NFPA"
                bSOP_Error = True
            Else
                lblSOPE.ForeColor = Color.Black
                lblROPE.ForeColor = Color.Black

                If btnMetric.Checked() Then
                    lblSOPE.Text = Format(dDropS250 * 0.06894757, "###.000")
                    lblROPE.Text = Format(dDropR250 * 0.06894757, "###.000")
                Else
                    lblSOPE.Text = Format(dDropS250, "###.00")
                    lblROPE.Text = Format(dDropR250, "###.00")
                End If
                bSOP_Error = False
            End If

            ' For a flow above 350 up to 400 GPM with residual inlet below 150 PSI, all ten result
            ' labels read NOT AVAILABLE, replacing numbers or limit text set above. Label colors
            ' are left as they were set.
            If dFlowRate > _350GPM And dFlowRate <= _400GPM Then
                If dRIP_Text < 150 Then
                    lblSOPA.Text = "NOT AVAILABLE"
                    lblROPA.Text = "NOT AVAILABLE"
                    lblSOPB.Text = "NOT AVAILABLE"
                    lblROPB.Text = "NOT AVAILABLE"
                    lblSOPC.Text = "NOT AVAILABLE"
                    lblROPC.Text = "NOT AVAILABLE"
                    lblSOPD.Text = "NOT AVAILABLE"
                    lblROPD.Text = "NOT AVAILABLE"
                    lblSOPE.Text = "NOT AVAILABLE"
                    lblROPE.Text = "NOT AVAILABLE"
                End If
            End If


            ' Above 400 GPM: with residual inlet below 150 PSI every setting is unavailable, from
            ' 150 up to 200 PSI only A to C are, and at 200 PSI or more the computed values stay.
            If dFlowRate > _400GPM Then
                If dRIP_Text < 150 Then
                    lblSOPA.Text = "NOT AVAILABLE"
                    lblROPA.Text = "NOT AVAILABLE"
                    lblSOPB.Text = "NOT AVAILABLE"
                    lblROPB.Text = "NOT AVAILABLE"
                    lblSOPC.Text = "NOT AVAILABLE"
                    lblROPC.Text = "NOT AVAILABLE"
                    lblSOPD.Text = "NOT AVAILABLE"
                    lblROPD.Text = "NOT AVAILABLE"
                    lblSOPE.Text = "NOT AVAILABLE"
                    lblROPE.Text = "NOT AVAILABLE"

                ElseIf dRIP_Text < 200 Then
                    lblSOPA.Text = "NOT AVAILABLE"
                    lblROPA.Text = "NOT AVAILABLE"
                    lblSOPB.Text = "NOT AVAILABLE"
                    lblROPB.Text = "NOT AVAILABLE"
                    lblSOPC.Text = "NOT AVAILABLE"
                    lblROPC.Text = "NOT AVAILABLE"


                End If
            End If
            ' Results now match the inputs, so printing is allowed until fClearResults hides the
            ' button again.
            btnPrint.Visible = True

            ' bSOP_Error holds the outcome of the last range check that ran, the one for setting
            ' E.
            If bSOP_Error Then
                If btnMetric.Checked() Then
                    MsgBox("OUTLET PRESSURES GREATER THAN 12.0658 BAR DO NOT COMPLY " & vbCrLf & _
                       "WITH NFPA STANDARDS FOR SPRINKLER AND STANDPIPE SYSTEMS.")
                Else
                    MsgBox("OUTLET PRESSURES GREATER THAN 175 PSI DO NOT COMPLY " & vbCrLf & _
                       "WITH NFPA STANDARDS FOR SPRINKLER AND STANDPIPE SYSTEMS.")
                End If
            End If

            ' Appends one row per calculation. Dir returns an empty string when the file does not
            ' exist, so a new file first gets a title line, a notice line and a column header
            ' line. The header takes the current unit captions, so its columns are labelled in the
            ' unit that was active when the file was created.
            If cbCSV.Checked = True Then

                Dim swCSV As System.IO.StreamWriter

                If Dir(tbLogFile.Text) = "" Then
                    ' The True argument opens the file for appending and creates it if needed.
                    swCSV = New System.IO.StreamWriter(tbLogFile.Text, True)

                    swCSV.Write("URFA Valve Calculator - " & lblVersion.Text & " " & lblPartNumber.Text)

                    swCSV.WriteLine()
                    swCSV.Write("Copyright Melsarel Brass Mfg. Co. Inc. 2015")

                    swCSV.WriteLine()
                    swCSV.Write("Project Name,Floor Location," + lblSIP.Text + "," + lblRIP.Text + "," + lblDesignSOP.Text + "," + lblDesingROP.Text + "," + lblFlowRate.Text + "," + lblValveBodyStyle.Text + ",Static Outlet Pressure A,Residual Outlet Pressure A,Static Outlet Pressure B,Residual Outlet Pressure B,Static Outlet Pressure C,Residual Outlet Pressure C,Static Outlet Pressure D,Residual Outlet Pressure D,Static Outlet Pressure E,Residual Outlet Pressure E")
                    swCSV.WriteLine()
                Else
                    swCSV = New System.IO.StreamWriter(tbLogFile.Text, True)
                End If
                ' Free-text boxes go through fCSVField, so a comma stays inside its column; the
                ' body style and the result label texts are written as they are.
                swCSV.Write(fCSVField(tbProjectName.Text) + "," + fCSVField(tbFloorLocation.Text) + "," + fCSVField(tbSIP.Text) + "," + fCSVField(tbRIP.Text) + "," + fCSVField(tbDSOP.Text) + "," + fCSVField(tbDROP.Text) + "," + fCSVField(tbFlowRate.Text) + "," + cmbValveBodyStyle.Text + "," + lblSOPA.Text + "," + lblROPA.Text + "," + lblSOPB.Text + "," + lblROPB.Text + "," + lblSOPC.Text + "," + lblROPC.Text + "," + lblSOPD.Text + "," + lblROPD.Text + "," + lblSOPE.Text + "," + lblROPE.Text)
                swCSV.WriteLine()
                ' Closing flushes the row to disk and releases the file.
                swCSV.Close()

            End If

        Catch ex As Exception
            ' Err.Description gives the caught exception's message; clearing the results keeps
            ' partial output from being printed.
            MsgBox(Err.Description)
            fClearResults()

        End Try
        ' Restores the normal pointer after normal completion or an error; the early Exit Sub
        ' returns skip this line.
        Me.Cursor = Cursors.Arrow


    End Sub

    ''' <summary>
    ''' Returns the weight of the dFirstVal flow's curve, which grows as dFlowRate nears dFirstVal.
    ''' Example: a flow of 160 between 150 and 200 gives 0.8. It reads the form field dFlowRate, so
    ''' it must be called after that field holds the flow in GPM. When dSecondVal is 0, the function
    ''' returns the default value 0.
    ''' </summary>
    Private Function fGetInterpPercent(ByVal dFirstVal As Double, ByVal dSecondVal As Double) As Double

        ' With dFlowRate between the two bounds the result stays in 0 to 1: it is 1 at dFirstVal
        ' and 0 at dSecondVal.
        If dSecondVal <> 0 Then
            fGetInterpPercent = (dSecondVal - dFlowRate) / (dSecondVal - dFirstVal)
        End If

    End Function

    ''' <summary>
    ''' Returns a box text as one CSV field. A text holding a comma or a quote is put in quotes,
    ''' with each quote doubled, so it stays in its own column.
    ''' </summary>
    Private Function fCSVField(ByVal sText As String) As String
        fCSVField = sText
        If InStr(sText, ",") > 0 Or InStr(sText, """") > 0 Then
            ' For example, the text A "B", C is written as "A ""B"", C".
            fCSVField = """" & Replace(sText, """", """""") & """"
        End If
    End Function

    ''' <summary>
    ''' Returns the form to a state with no results: it hides printing, sets captions, tooltips and
    ''' help strings for the current unit, and blanks all ten result labels. It reads btnEnglish to
    ''' choose the unit, so it must run after that button's state has changed.
    ''' </summary>
    Private Sub fClearResults()
        btnPrint.Visible = False

        If btnEnglish.Checked Then
            lblSIP.Text = "Static Inlet Pressure (PSI) *"
            lblSOPA.TextAlign = ContentAlignment.MiddleCenter

            lblRIP.Text = "Residual Inlet Pressure (PSI) *"
            lblFlowRate.Text = "Flow Rate (GPM) *"

            lblSOP.Text = "Static Outlet Pressure" & vbCrLf & "(PSI)"
            lblROP.Text = "Residual Outlet Pressure" & vbCrLf & "(PSI)"


            lblSOPA.Text = ""
            lblROPA.Text = ""

            lblSOPB.Text = ""
            lblROPB.Text = ""

            lblSOPC.Text = ""
            lblROPC.Text = ""

            lblSOPD.Text = ""
            lblROPD.Text = ""

            lblSOPE.Text = ""
            lblROPE.Text = ""

            ' The tooltip ranges repeat the PSI and GPM validation limits in btnCalculate_Click.
            ToolTip1.SetToolTip(tbRIP, "Enter values between 100 and 400 PSI.")
            ToolTip1.SetToolTip(tbSIP, "Enter values between 100 and 400 PSI.")
            ToolTip1.SetToolTip(tbFlowRate, "Enter values between 50 and 500 GPM.")

            HelpProvider1.SetHelpString(tbRIP, "Enter values between 100 and 400 PSI.")
            HelpProvider1.SetHelpString(tbSIP, "Enter values between 100 and 400 PSI.")
            HelpProvider1.SetHelpString(tbFlowRate, "Enter values between 50 and 500 GPM.")

        Else
            lblSIP.Text = "Static Inlet Pressure (BARS) *"
            lblRIP.Text = "Residual Inlet Pressure (BARS) *"
            lblFlowRate.Text = "Flow Rate (LPM) *"

            lblSOP.Text = "Static Outlet Pressure(BARS)"
            lblROP.Text = "Residual Outlet Pressure(BARS)"



            lblSOPA.Text = ""
            lblROPA.Text = ""

            lblSOPB.Text = ""
            lblROPB.Text = ""

            lblSOPC.Text = ""
            lblROPC.Text = ""

            lblSOPD.Text = ""
            lblROPD.Text = ""

            lblSOPE.Text = ""
            lblROPE.Text = ""

            ' The metric limits are the PSI and GPM limits converted: 100 PSI is about 6.8948 bar,
            ' 400 PSI about 27.579 bar, and 500 GPM about 1892 LPM.
            ToolTip1.SetToolTip(tbRIP, "Enter values between 6.8948 and 27.579 BARS")
            ToolTip1.SetToolTip(tbSIP, "Enter values between 6.8948 and 27.579 BARS")
            ToolTip1.SetToolTip(tbFlowRate, "Enter values between 190 and 1892 LPM")

            HelpProvider1.SetHelpString(tbRIP, "Enter values between 6.8948 and 27.579 BARS")
            HelpProvider1.SetHelpString(tbSIP, "Enter values between 6.8948 and 27.579 BARS")
            HelpProvider1.SetHelpString(tbFlowRate, "Enter values between 190 and 1892 LPM")
        End If


    End Sub

    ''' <summary>
    ''' Clears the results, then, once Load has set bToFormLoad, stores the chosen unit under the
    ''' current user's registry key, which Load reads at the next start. Registry errors are
    ''' ignored, so a failed save does not stop the unit switch.
    ''' </summary>
    Private Sub btnEnglish_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEnglish.CheckedChanged
        fClearResults()

        Try

            If bToFormLoad = True Then
                If btnEnglish.Checked Then


                    Registry.SetValue("HKEY_CURRENT_USER\Software\Melsarel Brass\URFA Valve Calculator", "PSI", "PSI")

                Else
                    Registry.SetValue("HKEY_CURRENT_USER\Software\Melsarel Brass\URFA Valve Calculator", "PSI", "BARS")

                End If


            End If


        Catch ex As Exception


        End Try

    End Sub

    ''' <summary>
    ''' Only clears the results; storing the unit is done by btnEnglish_CheckedChanged.
    ''' </summary>
    Private Sub btnMetric_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMetric.CheckedChanged

        fClearResults()

    End Sub

#Region "printResults code"

    ''' <summary>
    ''' One printable text run with its font and layout. NoLineFeed keeps the next run on the same
    ''' line, which is how label and value pairs and table rows are laid out. OffSet is added to the
    ''' left margin in the same units as MarginBounds.
    ''' </summary>
    Private Structure ParagraphInfo
        Public Font As String           ' font name
        Public FontSize As Integer      ' size of font
        Public Bold As Boolean          ' bold or not
        Public Italics As Boolean       ' italic or not
        Public UnderLine As Boolean     ' underline or not
        Public NoLineFeed As Boolean    ' Don't hard end this line
        Public OffSet As Integer        ' X offset to print relative to margin
        ''' <summary>
        ''' When the run ends its line, adds half the height of an "M" in its font below the text.
        ''' </summary>
        Public BlankLineAfter As Boolean
        Public Text As String           ' ordinary string for content
        Public Sub New(ByVal txt As String, _
                            ByVal font_name As String, _
                            ByVal font_size As Integer, _
                            ByVal B As Boolean, ByVal I As Boolean, ByVal U As Boolean, ByVal No_Line_Feed As Boolean, ByVal Off_set As Integer, ByVal Blank_Line_After As Boolean)
            Font = font_name
            FontSize = font_size
            Text = txt
            Bold = B
            Italics = I
            UnderLine = U
            NoLineFeed = No_Line_Feed
            OffSet = Off_set
            BlankLineAfter = Blank_Line_After


        End Sub
    End Structure

    ' Paragraphs to print.
    Dim m_Paragraphs As New Collection

    ' Paragraphs left to print.
    Dim m_ParagraphsToPrint As Collection

    ' Number of pages printed so far.
    Dim m_PagesPrinted As Integer

    ' printDocument
    Private WithEvents m_PrintDocument As New Printing.PrintDocument

    Dim bShowDialog As Boolean = False
    ''' <summary>
    ''' With a gutter of 0, the margin shifts in QueryPageSettings leave the margins unchanged.
    ''' </summary>
    Const gutter = 0

    ''' <summary>
    ''' Rebuilds the paragraph list from the current captions, inputs and result labels, then shows
    ''' frmPrintDialog with its preview control bound to m_PrintDocument. The preview is drawn
    ''' through the PrintDocument handlers below.
    ''' </summary>
    Private Sub PrintResults()

        Dim PrintDialog As Form = frmPrintDialog
        Dim PreviewResults As PrintPreviewControl = frmPrintDialog.PrintPreviewControl1
        bShowDialog = False

        Me.m_PrintDocument.Dispose()
        PrintDialog.WindowState = FormWindowState.Maximized
        PreviewResults.Document = m_PrintDocument ' object to be printed.
        PrintDialog.ControlBox = True

        ' A new collection on each call, so earlier results never carry over.
        m_Paragraphs = New Collection

        ' Leave the first one separate for the report name
        m_Paragraphs.Add(New ParagraphInfo("Melsarel Brass", "Garamond", 22, False, False, True, True, 0, False))
        ' The heading before this has NoLineFeed set, so this title prints on the same line, 5 *
        ' 50 = 250 units in from the margin.
        m_Paragraphs.Add(New ParagraphInfo("URFA Valve Calculator", "Arial", 22, True, True, False, False, 5 * 50, False))
        m_Paragraphs.Add(New ParagraphInfo("Fire Fighting Equipment", "Arial", 12, False, False, False, True, 3, False))

        ' The version and part number line ends with a half-line gap after the heading block.
        m_Paragraphs.Add(New ParagraphInfo(lblVersion.Text & "    " & lblPartNumber.Text, "Arial", 12, False, False, False, False, 5 * 50, True))
        ' A single-space paragraph serves as an extra blank line.
        m_Paragraphs.Add(New ParagraphInfo(" ", "Arial", 12, False, False, False, False, 0, True))

        ' Label and value pairs: the label keeps the line open and the value, at offset 250, ends
        ' it with a half-line gap. An empty box prints a single space at offset 0, so the line
        ' still ends.
        m_Paragraphs.Add(New ParagraphInfo("Project Name:", "Times New Roman", 12, False, False, False, True, 0, False))
        If tbProjectName.Text = "" Then
            m_Paragraphs.Add(New ParagraphInfo(" ", "Arial", 12, False, False, False, False, 0, True))
        Else
            m_Paragraphs.Add(New ParagraphInfo(tbProjectName.Text, "Times New Roman", 12, False, False, False, False, 5 * 50, True))
        End If

        m_Paragraphs.Add(New ParagraphInfo("Floor Location:", "Times New Roman", 12, False, False, False, True, 0, False))
        If tbFloorLocation.Text = "" Then
            m_Paragraphs.Add(New ParagraphInfo(" ", "Arial", 12, False, False, False, False, 0, True))
        Else
            m_Paragraphs.Add(New ParagraphInfo(tbFloorLocation.Text, "Times New Roman", 12, False, False, False, False, 5 * 50, True))
        End If


        ' Input labels print with their current unit captions, so the report shows PSI or bar as
        ' fClearResults set them.
        m_Paragraphs.Add(New ParagraphInfo(lblSIP.Text, "Times New Roman", 12, False, False, False, True, 0, False))
        m_Paragraphs.Add(New ParagraphInfo(tbSIP.Text, "Times New Roman", 12, False, False, False, False, 5 * 50, True))

        m_Paragraphs.Add(New ParagraphInfo(lblRIP.Text, "Times New Roman", 12, False, False, False, True, 0, False))
        m_Paragraphs.Add(New ParagraphInfo(tbRIP.Text, "Times New Roman", 12, False, False, False, False, 5 * 50, True))

        m_Paragraphs.Add(New ParagraphInfo("Design Static Outlet Pressure", "Times New Roman", 12, False, False, False, True, 0, False))
        If tbDSOP.Text = "" Then
            m_Paragraphs.Add(New ParagraphInfo(" ", "Arial", 12, False, False, False, False, 0, True))
        Else
            m_Paragraphs.Add(New ParagraphInfo(tbDSOP.Text, "Times New Roman", 12, False, False, False, False, 5 * 50, True))
        End If
        m_Paragraphs.Add(New ParagraphInfo("Design Residual Outlet Pressure", "Times New Roman", 12, False, False, False, True, 0, False))
        If tbDROP.Text = "" Then
            m_Paragraphs.Add(New ParagraphInfo(" ", "Arial", 12, False, False, False, False, 0, True))
        Else
            m_Paragraphs.Add(New ParagraphInfo(tbDROP.Text, "Times New Roman", 12, False, False, False, False, 5 * 50, True))
        End If

        m_Paragraphs.Add(New ParagraphInfo(lblFlowRate.Text, "Times New Roman", 12, False, False, False, True, 0, False))
        m_Paragraphs.Add(New ParagraphInfo(tbFlowRate.Text, "Times New Roman", 12, False, False, False, False, 5 * 50, True))

        m_Paragraphs.Add(New ParagraphInfo("Valve Body Style *", "Times New Roman", 12, False, False, False, True, 0, False))
        m_Paragraphs.Add(New ParagraphInfo(cmbValveBodyStyle.Text, "Times New Roman", 12, False, False, False, False, 5 * 50, True))


        ' RESULTS keeps its line open, so the second rule of underscores is drawn on the same line
        ' as the heading, starting at the margin.
        m_Paragraphs.Add(New ParagraphInfo("_____________________________________________________", "Times New Roman", 16, False, False, False, False, 0, False))
        m_Paragraphs.Add(New ParagraphInfo("RESULTS", "Times New Roman", 12, False, False, False, True, 5 * 50, False))
        m_Paragraphs.Add(New ParagraphInfo("_____________________________________________________", "Times New Roman", 16, False, False, False, False, 0, False))


        ' Column centres are at 100, 350 and 600 units. Each offset subtracts half the character
        ' count times 12 as a width estimate, so "Indicator Setting" (17 characters) gets 100 -
        ' 102 = -2.
        m_Paragraphs.Add(New ParagraphInfo("Indicator Setting", "Times New Roman", 12, False, False, False, True, CInt(2 * 50 - (Len("Indicator Setting") * 12) / 2), False))
        m_Paragraphs.Add(New ParagraphInfo("Static Outlet Pressure", "Times New Roman", 12, False, False, False, True, CInt(7 * 50 - (Len("Static Outlet Pressure") * 12) / 2), False))
        m_Paragraphs.Add(New ParagraphInfo("Residual Outlet Pressure", "Times New Roman", 12, False, False, False, False, CInt(12 * 50 - (Len("Residual Outlet Pressure") * 12) / 2), True))

        ' The row letter offset (100 - 1) / 2 = 49.5 rounds to 50 under CInt. Value columns centre
        ' near 300 and 550, so a 5-character value such as 41.26 starts at 300 - 30 = 270.
        m_Paragraphs.Add(New ParagraphInfo("A", "Times New Roman", 12, False, False, False, True, CInt((100 - Len("A")) / 2), False))
        m_Paragraphs.Add(New ParagraphInfo(lblSOPA.Text, "Times New Roman", 12, False, False, False, True, CInt(6 * 50 - (Len(lblSOPA.Text) * 12) / 2), False))
        m_Paragraphs.Add(New ParagraphInfo(lblROPA.Text, "Times New Roman", 12, False, False, False, False, CInt(11 * 50 - (Len(lblROPA.Text) * 12) / 2), False))

        m_Paragraphs.Add(New ParagraphInfo("B", "Times New Roman", 12, False, False, False, True, CInt((100 - Len("B")) / 2), False))
        m_Paragraphs.Add(New ParagraphInfo(lblSOPB.Text, "Times New Roman", 12, False, False, False, True, CInt(6 * 50 - (Len(lblSOPB.Text) * 12) / 2), False))
        m_Paragraphs.Add(New ParagraphInfo(lblROPB.Text, "Times New Roman", 12, False, False, False, False, CInt(11 * 50 - (Len(lblROPB.Text) * 12) / 2), False))

        m_Paragraphs.Add(New ParagraphInfo("C", "Times New Roman", 12, False, False, False, True, CInt((100 - Len("C")) / 2), False))
        m_Paragraphs.Add(New ParagraphInfo(lblSOPC.Text, "Times New Roman", 12, False, False, False, True, CInt(6 * 50 - (Len(lblSOPC.Text) * 12) / 2), False))
        m_Paragraphs.Add(New ParagraphInfo(lblROPC.Text, "Times New Roman", 12, False, False, False, False, CInt(11 * 50 - (Len(lblROPC.Text) * 12) / 2), False))


        m_Paragraphs.Add(New ParagraphInfo("D", "Times New Roman", 12, False, False, False, True, CInt((100 - Len("D")) / 2), False))
        m_Paragraphs.Add(New ParagraphInfo(lblSOPD.Text, "Times New Roman", 12, False, False, False, True, CInt(6 * 50 - (Len(lblSOPD.Text) * 12) / 2), False))
        m_Paragraphs.Add(New ParagraphInfo(lblROPD.Text, "Times New Roman", 12, False, False, False, False, CInt(11 * 50 - (Len(lblROPD.Text) * 12) / 2), False))


        m_Paragraphs.Add(New ParagraphInfo("E", "Times New Roman", 12, False, False, False, True, CInt((100 - Len("E")) / 2), False))
        m_Paragraphs.Add(New ParagraphInfo(lblSOPE.Text, "Times New Roman", 12, False, False, False, True, CInt(6 * 50 - (Len(lblSOPE.Text) * 12) / 2), False))
        m_Paragraphs.Add(New ParagraphInfo(lblROPE.Text, "Times New Roman", 12, False, False, False, False, CInt(11 * 50 - (Len(lblROPE.Text) * 12) / 2), False))


        ' Show is non-modal, so the main form stays usable while the preview is open.
        bShowDialog = True
        PrintDialog.Show()
    End Sub
    ''' <summary>
    ''' Each print or preview run starts here. PrintPage removes items as it draws, so it works on a
    ''' fresh copy and m_Paragraphs stays whole for the next run.
    ''' </summary>
    Private Sub m_PrintDocument_BeginPrint(ByVal sender As Object, _
        ByVal e As System.Drawing.Printing.PrintEventArgs) Handles m_PrintDocument.BeginPrint

        ' Initialize.
        m_PagesPrinted = 0

        ' Copy the paragraphs into the ones we
        ' will actually print.
        m_ParagraphsToPrint = New Collection
        For Each the_obj As Object In m_Paragraphs
            ' Collection stores items as Object, so each one is converted back to the structure
            ' here.
            Dim para As ParagraphInfo = the_obj
            m_ParagraphsToPrint.Add(New ParagraphInfo(para.Text, _
                para.Font, _
                para.FontSize, _
                para.Bold, _
                para.Italics, _
                para.UnderLine, _
                para.NoLineFeed, _
                para.OffSet, _
                para.BlankLineAfter))
        Next the_obj

    End Sub
    ''' <summary>
    ''' Raised before each page. m_PagesPrinted counts the pages already printed, so 0 means the
    ''' first page. The gutter is added and removed on alternate pages.
    ''' </summary>
    Private Sub m_PrintDocument_QueryPageSettings(ByVal sender As Object, _
    ByVal e As System.Drawing.Printing.QueryPageSettingsEventArgs) _
        Handles m_PrintDocument.QueryPageSettings

        ' Adjust the margins for this page.
        If m_PagesPrinted = 0 Then
            ' This is the first page to print.
            ' Just add the gutter.
            e.PageSettings.Margins.Left += gutter
        ElseIf m_PagesPrinted Mod 2 = 0 Then
            ' Even pages. Increase the left margin.
            e.PageSettings.Margins.Left += gutter
            e.PageSettings.Margins.Right -= gutter
        Else
            ' Odd pages. Increase the right margin.
            e.PageSettings.Margins.Left -= gutter
            e.PageSettings.Margins.Right += gutter
        End If

    End Sub
    ''' <summary>
    ''' Draws the date below the bottom margin, then paragraphs from the top margin down until the
    ''' list is empty or one does not fit. The rest of a partly drawn paragraph goes back to the
    ''' front of the list for the next page.
    ''' </summary>
    Private Sub m_PrintDocument_PrintPage(ByVal sender As Object, _
     ByVal e As System.Drawing.Printing.PrintPageEventArgs) _
         Handles m_PrintDocument.PrintPage

        ' Make a StringFormat object to figure out
        ' what fits on the page.
        Dim sf As New StringFormat


        ' Keep track of the pages we've printed.
        m_PagesPrinted += 1

        ' Print the page of text.

        Dim chars_fit As Integer ' Number of characters that fit.
        Dim lines_filled As Integer ' Number of lines filled.

        ' Calculate the print rectangle.
        Dim rect As RectangleF

        Dim Ypos As Integer
        Dim iDifference As Integer


        ' Setup the fonts and brushes to use
        Dim fnt As Font

        ' Print the date centered below the bottom margin.
        iDifference = (e.MarginBounds.Right + e.MarginBounds.Left) / 2 + Len(Today.ToShortDateString) / 2
        ' With far alignment, the date's right edge sits at iDifference: the page's horizontal
        ' centre plus half the character count. Margins at 100 and 750 with a 10-character date
        ' give 425 + 5 = 430.
        sf.Alignment = StringAlignment.Far

        fnt = New Font("Times New Roman", 12, FontStyle.Regular, GraphicsUnit.Point)
        e.Graphics.DrawString(Today.ToShortDateString, _
            fnt, System.Drawing.Brushes.Black, _
            iDifference, e.MarginBounds.Bottom + 12, sf)

        sf.Alignment = StringAlignment.Near
        ' LineLimit limits MeasureString and DrawString to whole lines, so chars_fit counts only
        ' text on lines that are fully visible.
        sf.FormatFlags = StringFormatFlags.LineLimit
        sf.Trimming = StringTrimming.Word

        ' Loop until we run out of text
        ' or reach the bottom of the page.
        Ypos = e.MarginBounds.Top

        ' A paragraph that fits only in part goes back to the front of the list with its drawn
        ' part removed, and the loop ends so the rest prints on the next page. A paragraph of
        ' which nothing fits goes back whole.
        While (m_ParagraphsToPrint.Count > 0)

            ' Get the next item.
            Dim the_info As ParagraphInfo = _
                m_ParagraphsToPrint.Item(1)
            ' Items are taken from the front; Collection indexes start at 1.
            m_ParagraphsToPrint.Remove(1)
            fnt.Dispose()
            ' IIf returns Object. The FontStyle values Bold 1, Italic 2 and Underline 4 are
            ' separate bits, so their sum equals the combined style; bold italic is 3.
            fnt = New Font(the_info.Font, the_info.FontSize, _
                        IIf(the_info.Bold, FontStyle.Bold, 0) + _
                        IIf(the_info.Italics, FontStyle.Italic, 0) + _
                        IIf(the_info.UnderLine, FontStyle.Underline, 0), _
                        GraphicsUnit.Point)

            ' The box starts at the paragraph's offset and runs to the right and bottom margins. A
            ' negative offset, as for the column header, starts it left of the margin.
            rect = New RectangleF(e.MarginBounds.Left + the_info.OffSet, Ypos, _
          e.MarginBounds.Width - the_info.OffSet, _
          e.MarginBounds.Bottom - Ypos)


            ' Keeps the layout box at least 1 unit tall once Ypos reaches the bottom margin, so
            ' MeasureString gets a valid size and reports that nothing fits.
            If rect.Height < 1 Then rect.Height = 1

            ' Print as much as we can.
            Dim ele_size As SizeF
            ' MeasureString fills chars_fit and lines_filled. ele_size is the height actually
            ' used, which sets how far Ypos moves down.
            ele_size = e.Graphics.MeasureString(the_info.Text, _
                    fnt, New SizeF(rect.Width, rect.Height), _
                    sf, chars_fit, lines_filled)
            If chars_fit > 0 Then
                e.Graphics.DrawString(the_info.Text, _
                    fnt, System.Drawing.Brushes.Black, rect, sf)


                ' With NoLineFeed, the next paragraph is drawn at the same Ypos, beside this one
                ' at its own offset.
                If the_info.NoLineFeed = False Then
                    ' Move down past the printed text.
                    If the_info.BlankLineAfter = True Then
                        Ypos = Ypos + CInt(ele_size.Height + _
                            e.Graphics.MeasureString("M", fnt).Height / 2)
                    Else
                        Ypos = Ypos + CInt(ele_size.Height)
                    End If
                End If
            End If

            ' See if we have more text.
            If chars_fit < Len(the_info.Text) Then
                ' Remove the text we have printed.
                the_info.Text = the_info.Text.Substring(chars_fit)
                ' Put the item back in the list.
                m_ParagraphsToPrint.Add(the_info, , 1)
                ' We ran out of room on the page.
                Exit While
            End If
        End While
        ' Disposes the last paragraph font; each earlier font, the date font included, was
        ' disposed in the loop before it was replaced.
        fnt.Dispose()


        ' See if we need to print more.
        e.HasMorePages = m_ParagraphsToPrint.Count > 0

    End Sub
    ''' <summary>
    ''' Drops the working list; BeginPrint makes a new one for the next run.
    ''' </summary>
    Private Sub m_PrintDocument_EndPrint(ByVal sender As Object, _
        ByVal e As System.Drawing.Printing.PrintEventArgs) Handles m_PrintDocument.EndPrint

        ' Release the paragraph collection.
        m_ParagraphsToPrint = Nothing
    End Sub

    Private Sub m_PrintDocument_PrintPage_OLD(ByVal sender As Object, _
      ByVal e As System.Drawing.Printing.PrintPageEventArgs)
    End Sub

#End Region


    ''' <summary>
    ''' Shared by the three numeric boxes. Setting KeyChar to Chr(0) cancels the key, and character
    ''' 8 is backspace. More than one period can be typed, and Val then stops at the second one.
    ''' </summary>
    Private Sub tbFlowRate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tbFlowRate.KeyPress, tbSIP.KeyPress, tbRIP.KeyPress
        ' Allow only digits, the decimal point and backspace.
        If InStr("0123456789.", e.KeyChar.ToString) <= 0 And Asc(e.KeyChar.ToString) <> 8 Then
            ' Not a valid character, do not display it.
            e.KeyChar = Chr(0)
        End If

    End Sub

    ''' <summary>
    ''' Any edit to the three numeric inputs makes shown results stale, so they are cleared.
    ''' </summary>
    Private Sub Configuration_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbSIP.TextChanged, tbRIP.TextChanged, tbFlowRate.TextChanged
        fClearResults()
    End Sub

    ''' <summary>
    ''' Asks for a log path when logging is turned on. CheckFileExists False lets the user name a
    ''' new file, which btnCalculate_Click creates with a header. Cancelling unchecks the box, which
    ''' raises this handler again with Checked False, and that run does nothing.
    ''' </summary>
    Private Sub cbCSV_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbCSV.CheckedChanged
        If cbCSV.Checked = True Then
            OpenFileDialog1.Title = "CSV Log File"
            OpenFileDialog1.Filter = "CSV files|*.csv"
            OpenFileDialog1.FileName = ""
            OpenFileDialog1.CheckFileExists = False
            OpenFileDialog1.CheckPathExists = True

            If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                tbLogFile.Text = OpenFileDialog1.FileName
                tbLogFile.Visible = True
                lblLogFile.Visible = True

            Else
                cbCSV.Checked = False
                tbLogFile.Visible = False
                lblLogFile.Visible = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' The button is visible only while results match the inputs, since fClearResults hides it.
    ''' </summary>
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        PrintResults()

    End Sub

    ''' <summary>
    ''' The body style selects the residual formulas, so old results are cleared.
    ''' </summary>
    Private Sub cmbValveBodyStyle_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbValveBodyStyle.SelectedIndexChanged
        fClearResults()

    End Sub
End Class
