Imports System.Collections.Generic
Imports System.IO
Imports System.Reflection

Public Class FirmwareUpdaterTests

    ' The program's own start: MyApplication.OnCreateMainForm as WindowsFormsApplicationBase.Run calls it.
    Private Class StartedApplication
        Inherits My.MyApplication
        ''' <summary>
        ''' Calls the protected OnCreateMainForm directly and returns the MainForm it set, so the
        ''' test checks the startup form without running the message loop that Run would start.
        ''' </summary>
        Public Function CreateMainForm() As Form
            OnCreateMainForm()
            Return MainForm
        End Function
    End Class

    ''' <summary>
    ''' Show raises Load, so whatever the window sets up on load, such as the port list, is ready
    ''' before the caller looks at it.
    ''' </summary>
    Private Shared Function ShownWindow() As fm_FirmwareUpdater
        Dim window As New fm_FirmwareUpdater
        window.Show()
        Return window
    End Function

    ' Presses a button of the window and answers each dialog that opens meanwhile: the file dialog gets
    ' the given file, and each message box is recorded as "caption: text" with whether 更新 was enabled
    ' (its own state: under a modal box Mono disables the whole window).
    Private Shared Function Press(button As Button, window As fm_FirmwareUpdater, Optional file As String = Nothing) As List(Of String)
        Dim seen As New List(Of String)
        ' Reads Control's private flag rather than the Enabled property, so that the button's own
        ' setting is recorded.
        Dim enabled As FieldInfo = GetType(Control).GetField("is_enabled", BindingFlags.NonPublic Or BindingFlags.Instance)
        ' PerformClick does not return until every dialog it opens has closed, so this timer,
        ' ticking on the UI thread inside the dialog's message loop, is what answers them.
        Dim answerer As New Timer With {.Interval = 100}
        AddHandler answerer.Tick,
            Sub()
                For Each dialog As Form In Application.OpenForms
                    If Not dialog.Modal Then Continue For
                    ' Only message boxes have this field; a modal form without it is taken to be
                    ' the file dialog.
                    Dim text As FieldInfo = dialog.GetType.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                    If text IsNot Nothing Then
                        seen.Add(dialog.Text & ": " & CStr(text.GetValue(dialog)) & " (更新 enabled: " & CStr(enabled.GetValue(window.btn_update)) & ")")
                        dialog.Close()
                    Else
                        For Each box As Control In dialog.Controls
                            ' The editable combo box is the dialog's file name entry; "Open" then
                            ' accepts it.
                            If TypeOf box Is ComboBox AndAlso CType(box, ComboBox).DropDownStyle = ComboBoxStyle.DropDown Then box.Text = file
                        Next
                        For Each open As Control In dialog.Controls
                            If TypeOf open Is Button AndAlso open.Text = "Open" Then CType(open, Button).PerformClick()
                        Next
                    End If
                    ' At most one modal dialog is handled per tick, so a second box is answered on
                    ' a later tick, 100 ms on.
                    Exit For
                Next
            End Sub
        answerer.Start()
        button.PerformClick()
        ' Stopped once the click returns, so the timer no longer acts after this press.
        answerer.Stop()
        Return seen
    End Function

    <Fact>
    Public Sub StartMakesTheUpdaterTheMainWindow()
        Dim main As Form = New StartedApplication().CreateMainForm()
        Assert.IsType(Of fm_FirmwareUpdater)(main)
        Assert.Equal("FirmwareUpdater", main.Text)
    End Sub

    <Fact>
    Public Sub LoadListsNotConnectedFirstThenEveryPort()
        Dim window = ShownWindow()
        ' Expects "未接続" at index 0, followed by each port name in GetPortNames order.
        Dim expected As New List(Of Object) From {"未接続"}
        expected.AddRange(IO.Ports.SerialPort.GetPortNames)
        Assert.Equal(expected, window.cb_com.Items.Cast(Of Object))
        Assert.Equal(0, window.cb_com.SelectedIndex)
        window.Close()
    End Sub

    <Fact>
    Public Sub OpenShowsTheChosenFirmwareFile()
        Dim window = ShownWindow()
        Dim firmware As String = Path.GetTempFileName
        Press(window.btn_openFol, window, firmware)
        Assert.Equal(firmware, window.tb_fileName.Text)
        File.Delete(firmware)
        window.Close()
    End Sub

    <Fact>
    Public Sub UpdateOpensTheChosenPortSaysNoDriveWasFoundAndEnablesItselfAgain()
        Dim window = ShownWindow()
        ' Items.Add returns the new item's index, so this both adds and selects a port name with
        ' no board behind it.
        window.cb_com.SelectedIndex = window.cb_com.Items.Add("/dev/ttyNoBoard")
        Assert.Equal({"Error: RPI-RP2 ドライブが見つからないため、更新できませんでした。 (更新 enabled: False)"}, Press(window.btn_update, window))
        Assert.Equal("/dev/ttyNoBoard", window.COM.PortName)
        Assert.True(window.btn_update.Enabled)
        window.Close()
    End Sub

    <Fact>
    Public Sub UpdateWithNoPortChosenSaysSoThenGoesOn()
        Dim window = ShownWindow()
        ' Index 0, "未接続", stays selected, so two boxes are expected; only the prefix of the first
        ' is checked.
        Dim boxes = Press(window.btn_update, window)
        Assert.Equal(2, boxes.Count)
        Assert.StartsWith("Error Uploda Mode: ", boxes(0))
        Assert.Equal("Error: RPI-RP2 ドライブが見つからないため、更新できませんでした。 (更新 enabled: False)", boxes(1))
        window.Close()
    End Sub

End Class
