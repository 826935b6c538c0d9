''' <summary>
''' Reads a saved IM3523 settings file and replays it to the instrument through Communication. The
''' Load handler rejects other models and allocates the per-panel lists. Btn_Load_Click first parses
''' the file into the form's fields through InitialFile. It then resets the instrument and applies
''' each used panel's sections before storing them into that panel slot. Next it switches off
''' continuous-measurement execution flags and applies the continuous settings, slot 0's current
''' settings and the keylock. LoadSetting sends every key/value pair as one command and reports
''' whether any command raised an error.
''' </summary>
Public Class Form_LoadSetting
    ''' <summary>
    ''' Arrays declared with PanelNum have indices 0 to 128. Index 0 holds the current (unsaved)
    ''' settings and indices 1 to 128 hold panel slots.
    ''' </summary>
    Private Const PanelNum As Integer = 128
    Private savedate As Date
    Private version As String
    Private keylock As String
    ''' <summary>
    ''' Index 0 is never filled from the file, so it stays 0.
    ''' </summary>
    Private savetype(PanelNum) As Integer
    Private panelname(PanelNum) As String
    Private InitialData As New InitialFile
    Private ContMeasSettingData As New List(Of KeyValuePair(Of String, String))
    Private SubSettingData As New List(Of KeyValuePair(Of String, String))
    ''' <summary>
    ''' Each element is created in the Load handler, and Btn_Load_Click may replace it with a list
    ''' returned by GetSection.
    ''' </summary>
    Private CommonSettingData(PanelNum) As List(Of KeyValuePair(Of String, String))
    Private AdjustSettingData(PanelNum) As List(Of KeyValuePair(Of String, String))

    Private Sub Form_LoadSetting_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim ii%

        ' Closing here skips the list allocation below, so Btn_Load_Click must not run for other
        ' models.
        If Model <> _MODEL.IM3523 Then
            MessageBox.Show(My.Resources.ModelErrorIM3523, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Close()
            Exit Sub
        End If

        ' The lists must exist before Btn_Load_Click calls Clear on them.
        For ii = 0 To PanelNum
            CommonSettingData(ii) = New List(Of KeyValuePair(Of String, String))
            AdjustSettingData(ii) = New List(Of KeyValuePair(Of String, String))
        Next

        If IsModel35XX() Then
            Icon = My.Resources.LCR
        Else
            Icon = My.Resources.ANA
        End If

        Tbx_IF.Text = ifStr(Communication.InterfaceType)
        CheckCommandErr()

        SetHeader(_OFF)
    End Sub

    '********************************************************************************
    '  Load Setting.
    '********************************************************************************
    Private Sub Btn_Load_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Load.Click
        Dim od As New OpenFileDialog
        Dim filename As String
        Dim ii%
        Dim activeCount% = 0
        Dim activeStatus$ = ""
        Dim KeylockData As New List(Of KeyValuePair(Of String, String))
        Dim validFlag As Boolean = True
        Dim SavedCursor As Cursor

        od.Filter = My.Resources.CaptionFilterSettingFile
        od.Title = My.Resources.CaptionLoadSetting
        od.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory)
        od.RestoreDirectory = True

        If od.ShowDialog() <> DialogResult.OK Then
            Exit Sub
        End If
        filename = od.FileName

        SavedCursor = Cursor
        Cursor = Cursors.WaitCursor
        ' Disables the buttons and passcode box while commands are sent; the end of Btn_Load_Click
        ' re-enables them.
        SetComponentStatus(False)

        ' A panel whose type skips a section keeps that list empty, so data from a previous load
        ' is never replayed.
        ContMeasSettingData.Clear()
        SubSettingData.Clear()
        For ii = 0 To PanelNum
            CommonSettingData(ii).Clear()
            AdjustSettingData(ii).Clear()
        Next

        ' Load the file
        InitialData.SetParameter(filename)
        savedate = InitialData.GetDateTime("Special", "SaveDate", Nothing)
        version = InitialData.GetString("Special", "Version", "")
        keylock = InitialData.GetString("Special", "KEYLock", "")
        For ii = 1 To PanelNum
            ' A missing TYPE key gives 0 and a missing NAME key gives an empty name.
            savetype(ii) = InitialData.GetInteger("Panel", "TYPE" & ValueToString(ii, "D"), 0)
            panelname(ii) = InitialData.GetString("Panel", "NAME" & ValueToString(ii, "D"), "")
        Next

        ContMeasSettingData = InitialData.GetSection("ContMeasSetting")
        SubSettingData = InitialData.GetSection("SubSetting")

        ' Slot 0 always takes both sections. ALL takes both, HARDWARE only common, ADJUST only
        ' adjust, and OFF neither.
        For ii = 0 To PanelNum
            ' Index 0 is loaded unconditionally, whatever its type value.
            If ii = 0 Or savetype(ii) = _PANELTYPE.ALL Then
                CommonSettingData(ii) = InitialData.GetSection("CommonSetting" & ValueToString(ii, "D"))
                AdjustSettingData(ii) = InitialData.GetSection("AdjustSetting" & ValueToString(ii, "D"))
            ElseIf savetype(ii) = _PANELTYPE.HARDWARE Then
                CommonSettingData(ii) = InitialData.GetSection("CommonSetting" & ValueToString(ii, "D"))
            ElseIf savetype(ii) = _PANELTYPE.ADJUST Then
                AdjustSettingData(ii) = InitialData.GetSection("AdjustSetting" & ValueToString(ii, "D"))
            End If
        Next

        CheckCommandErr()

        '************
        '* set data *
        '************
        Communication.Send("*RST")

        ' panels
        For ii = 1 To PanelNum
            ' OFF panels also skip the save commands below, so their slot is left untouched.
            If savetype(ii) = _PANELTYPE.OFF Then
                Continue For
            ElseIf savetype(ii) = _PANELTYPE.ALL Then ' full-save
                If Not LoadSetting(CommonSettingData(ii)) Then
                    validFlag = False
                End If
                If Not LoadSetting(AdjustSettingData(ii)) Then
                    validFlag = False
                End If
            ElseIf savetype(ii) = _PANELTYPE.HARDWARE Then ' simple-save
                If Not LoadSetting(CommonSettingData(ii)) Then
                    validFlag = False
                End If
            ElseIf savetype(ii) = _PANELTYPE.ADJUST Then ' offset-save
                If Not LoadSetting(AdjustSettingData(ii)) Then
                    validFlag = False
                End If
            End If

            ' Stores the settings just applied into slot ii under its saved type and name. :PRESet
            ' then runs before the next panel's settings are applied.
            Communication.Send(":SAVE:TYPE " & paneltypeStr(savetype(ii)))
            Communication.Send(":SAVE " & ValueToString(ii, "D") & "," & panelname(ii))
            Communication.Send(":PRESet")
        Next

        Communication.Send(":MODE CONT")
        For ii = 1 To PanelNum
            If savetype(ii) = _PANELTYPE.ALL Or savetype(ii) = _PANELTYPE.HARDWARE Then
                ' Only panels carrying common settings are queried, and each one reporting ON is
                ' switched OFF. The loop stops after the second switch-off: if panels 3, 7 and 9
                ' are ON, 3 and 7 are switched OFF and 9 is never queried.
                If Communication.SendAndReceive(":CONT:EXEC? " & ValueToString(ii, "D"), activeStatus, TimeoutDefault, True) Then
                    If activeStatus = "ON" Then
                        Communication.Send(":CONT:EXEC " & ValueToString(ii, "D") & ",OFF")
                        activeCount += 1
                        If activeCount > 1 Then
                            Exit For
                        End If
                    End If
                End If
            End If
        Next

        ' Runs while still in CONT mode. Its result is ignored, so it never affects validFlag.
        LoadSetting(ContMeasSettingData)

        ' Slot 0, applied last in LCR mode, leaves the instrument in the saved current state.
        ' These results are ignored too.
        Communication.Send(":MODE LCR")
        LoadSetting(CommonSettingData(0))
        LoadSetting(AdjustSettingData(0))
        LoadSetting(SubSettingData)

        ' Load keylock data.
        KeylockData.Add(New KeyValuePair(Of String, String)(":KEYLock:PASScode", Tb_passcode.Text.Trim))
        If keylock <> "OFF" And keylock <> "" Then
            KeylockData.Add(New KeyValuePair(Of String, String)(":KEYLock", keylock))
        End If
        LoadSetting(KeylockData)

        ' The message appears only when every panel command passed CheckCommandErr; otherwise
        ' nothing is shown.
        If validFlag Then
            MessageBox.Show(My.Resources.MessageLoadSetting, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        SetComponentStatus(True)
        Cursor = SavedCursor

    End Sub

    Private Sub Btn_Exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Exit.Click
        Close()
    End Sub

    Private Sub SetComponentStatus(ByVal Status As Boolean)
        Btn_Load.Enabled = Status
        Btn_Exit.Enabled = Status
        Tb_passcode.Enabled = Status
    End Sub

    ''' <summary>
    ''' Keeps sending after a failure and returns False if any command failed. An empty list sends
    ''' nothing and returns True.
    ''' </summary>
    Private Function LoadSetting(ByRef SettingDataList As List(Of KeyValuePair(Of String, String))) As Boolean
        LoadSetting = True

        For Each kvp As KeyValuePair(Of String, String) In SettingDataList
            Communication.Send(kvp.Key & " " & kvp.Value)
            If Not CheckCommandErr() Then
                LoadSetting = False
            End If
        Next
    End Function

End Class
