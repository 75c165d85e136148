' Lets the user pick a serial port and a firmware file, then asks the board on that port to
' restart into its bootloader and copies the file onto the removable FAT drive labelled RPI-RP2
' that it mounts. COMPort and fileName are set by the combo box and file dialog handlers and read
' by the update handler, so both must be chosen before Update.
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Threading

Public Class fm_FirmwareUpdater
    Const notConn As String = "未接続"
    Dim COMPort As String = ""
    Dim fileName As String = ""

    'Load event : Combobox setting
    Private Sub fm_FirmwareUpdater_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Dim coms As String() = IO.Ports.SerialPort.GetPortNames
            ' The 未接続 entry sits at index 0, so selecting it on load leaves COMPort empty until a
            ' real port is picked.
            cb_com.Items.Add(notConn)
            For i As Integer = 0 To coms.Length - 1
                cb_com.Items.Add(coms(i))
            Next
            cb_com.EndUpdate()
            cb_com.SelectedIndex = 0
        Catch ex As Exception
            MsgBox(ex.Message, , "Error")
        End Try
    End Sub
    'Com selected
    Private Sub cb_com_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cb_com.SelectedIndexChanged
        Try
            ' Choosing 未接続 returns without clearing COMPort, so a port picked earlier stays the
            ' one used.
            If cb_com.SelectedItem.ToString.Equals(notConn) Then
                Return
            End If
            COMPort = cb_com.SelectedItem.ToString
        Catch ex As Exception
            MsgBox(ex.Message, , "Error")
        End Try
    End Sub
    'ファームウェアのパス選択ボタンを押した時の処理
    Private Sub btn_openFol_Click(sender As Object, e As EventArgs) Handles btn_openFol.Click
        Try
            Dim ofd As New OpenFileDialog
            If ofd.ShowDialog(Me) = DialogResult.OK Then
                fileName = ofd.FileName
                tb_fileName.Text = fileName
            End If
        Catch ex As Exception
            MsgBox(ex.Message, , "Error")
        End Try

    End Sub
    'アップデートボタンを押したときの処理
    Private Sub btn_update_Click(sender As Object, e As EventArgs) Handles btn_update.Click
        Try
            btn_update.Enabled = False
            'アップロードモードにする
            Try
                ' Open, a DTR pulse, a switch to 1200 baud and close follow the 1200-baud reset
                ' convention for entering the bootloader. An IOException is ignored here so the
                ' drive search still runs.
                COM.PortName = COMPort
                COM.Open()
                COM.BaudRate = 9600
                COM.DtrEnable = True
                Thread.Sleep(100)
                COM.DtrEnable = False
                COM.BaudRate = 1200
                COM.Close()
            Catch ex As IOException
            Catch ex As Exception
                MsgBox(ex.Message, , "Error Uploda Mode")
            End Try
            ' The one-second wait gives the board time to reboot and mount its drive before the
            ' drives are listed.
            Thread.Sleep(1000)
            ' Windowsに登録されているドライブの情報を取得
            Dim copied As Boolean = False
            For Each drive As IO.DriveInfo In IO.DriveInfo.GetDrives
                'ドライブの種類・準備ができているか・ドライブ形式　を見てPicoのマウントドライブを探す
                If drive.DriveType = IO.DriveType.Removable AndAlso drive.IsReady AndAlso (drive.DriveFormat = "FAT" And drive.VolumeLabel = "RPI-RP2") Then
                    '書き込み処理（書き込む内容がデカいから少し時間かかる）
                    Dim file As New FileInfo(fileName)
                    ' Without overwrite, CopyTo throws if a file of that name already exists, and
                    ' the outer handler shows that message instead of either result box.
                    file.CopyTo(drive.Name & "\" & Path.GetFileName(fileName))
                    copied = True

                    ' Only the first matching drive receives the file.
                    Exit For
                End If
            Next
            If copied Then
                MsgBox("更新は完了しました。", MsgBoxStyle.Information, "Info")
            Else
                MsgBox("RPI-RP2 ドライブが見つからないため、更新できませんでした。", , "Error")
            End If

        Catch ex As Exception
            MsgBox(ex.Message, , "Error")
        Finally
            btn_update.Enabled = True
            btn_update.Focus()
        End Try
    End Sub

End Class
