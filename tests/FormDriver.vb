''' <summary>
''' Drives form1 as a user would, and answers the modal message boxes and file dialogs it opens.
''' </summary>
Friend Module FormDriver

    Public Const UnitKey As String = "HKEY_CURRENT_USER\Software\Melsarel Brass\URFA Valve Calculator"

    ''' <summary>
    ''' Creates and shows form1. Its Load handler fills the pressure tables and applies the saved unit.
    ''' </summary>
    Function StartForm() As form1
        Dim f As New form1
        f.Show()
        Return f
    End Function

    ''' <summary>
    ''' Fills the inputs, picks the body style and presses Calculate. Returns the messages shown.
    ''' </summary>
    Function Calculate(ByVal f As form1, ByVal sip As String, ByVal rip As String, ByVal flow As String, Optional ByVal body As Integer = 0) As List(Of String)
        f.tbSIP.Text = sip
        f.tbRIP.Text = rip
        f.tbFlowRate.Text = flow
        f.cmbValveBodyStyle.SelectedIndex = body
        Return Answering(AddressOf f.btnCalculate.PerformClick)
    End Function

    ''' <summary>
    ''' The static and residual results for settings A to E, in screen order.
    ''' </summary>
    Function Results(ByVal f As form1) As String()
        Return New String() {f.lblSOPA.Text, f.lblROPA.Text, f.lblSOPB.Text, f.lblROPB.Text, f.lblSOPC.Text, f.lblROPC.Text, f.lblSOPD.Text, f.lblROPD.Text, f.lblSOPE.Text, f.lblROPE.Text}
    End Function

    ''' <summary>
    ''' Runs the action while a timer, which runs inside the modal loops, closes each message box
    ''' and keeps its text. A file dialog gets fileName typed in and Open pressed, or is closed
    ''' (cancelled) when fileName is Nothing.
    ''' </summary>
    Function Answering(ByVal action As Action, Optional ByVal fileName As String = Nothing) As List(Of String)
        Dim messages As New List(Of String)
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick, Sub()
                                   For Each dialog As Form In New ArrayList(Application.OpenForms)
                                       If Not dialog.Visible Then Continue For
                                       If dialog.GetType.Name = "MessageBoxForm" Then
                                           messages.Add(CStr(dialog.GetType.GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(dialog)))
                                           dialog.Close()
                                       ElseIf dialog.GetType.Name = "DialogForm" And fileName Is Nothing Then
                                           dialog.Close()
                                       ElseIf dialog.GetType.Name = "DialogForm" Then
                                           Dim controls = Descendants(dialog)
                                           controls.OfType(Of ComboBox).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = fileName
                                           controls.OfType(Of Button).First(Function(b) b.Text.Replace("&", "") = "Open").PerformClick()
                                       End If
                                   Next
                               End Sub
        timer.Start()
        Try
            action()
        Finally
            timer.Dispose()
        End Try
        Return messages
    End Function

    Private Function Descendants(ByVal parent As Control) As List(Of Control)
        Dim found As New List(Of Control)
        For Each child As Control In parent.Controls
            found.Add(child)
            found.AddRange(Descendants(child))
        Next
        Return found
    End Function
End Module
