''' <summary>
''' Saves the IM3523's current settings to a settings file the user picks. For any other model, Load
''' closes the form at once; otherwise it shows the interface name and calls CheckCommandErr. Save
''' asks for the file first. SaveSetting then makes one round trip for each row of every setting
''' table and collects set-form/reply pairs into the common and adjust lists, and the key lock state
''' is queried last. InitialData is given the chosen file name with SetParameter before any value or
''' section is set.
''' </summary>
Public Class Form_SaveSetting
    ''' <summary>
    ''' Counterpart of Form_LoadSetting: queries the instrument's current settings through the query
    ''' forms of the *_IM3523 tables and writes them to the INI file Form_LoadSetting reads. Stored
    ''' panels are not saved, so the Panel section is written empty.
    ''' </summary>
    Private InitialData As New InitialFile

    Private Sub Form_SaveSetting_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Calling Close inside Load does not stop this handler, so the Exit Sub is what keeps the
        ' icon and CheckCommandErr code from running for a wrong model.
        If Model <> _MODEL.IM3523 Then
            MessageBox.Show(My.Resources.ModelErrorIM3523, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Close()
            Exit Sub
        End If

        If IsModel35XX() Then
            Icon = My.Resources.LCR
        Else
            Icon = My.Resources.ANA
        End If

        Tbx_IF.Text = ifStr(Communication.InterfaceType)
        CheckCommandErr()
    End Sub

    '********************************************************************************
    '  Save Setting.
    '********************************************************************************
    Private Sub Btn_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Save.Click
        Dim sd As New SaveFileDialog
        Dim keylock As String = ""
        Dim CommonSettingData As New List(Of KeyValuePair(Of String, String))
        Dim AdjustSettingData As New List(Of KeyValuePair(Of String, String))
        Dim SavedCursor As Cursor

        sd.Filter = My.Resources.CaptionFilterSettingFile
        sd.Title = My.Resources.Saveas
        sd.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory)
        sd.RestoreDirectory = True

        ' Cancelling the dialog returns before anything is sent to the instrument.
        If sd.ShowDialog() <> DialogResult.OK Then
            Exit Sub
        End If

        ' The wait cursor and the disabled buttons last for the whole run of queries, one round
        ' trip per table row, and are restored only after the file has been written.
        SavedCursor = Cursor
        Cursor = Cursors.WaitCursor
        Btn_Save.Enabled = False
        Btn_Exit.Enabled = False

        For Each table As String(,) In New String()(,) {BasicSetup_IM3523, DcrSetup_IM3523, RangeSync_IM3523, ApplSetup_IM3523, Comp_IM3523, Bin_IM3523}
            SaveSetting(table, CommonSettingData)
        Next
        ' AdjustLoadRet_IM3523 is a one-dimensional {set, query} pair, so it is wrapped into a
        ' one-row table that SaveSetting can walk like the other tables.
        For Each table As String(,) In New String()(,) {Adjust_IM3523, AdjustLoad_IM3523, New String(,) {{AdjustLoadRet_IM3523(0), AdjustLoadRet_IM3523(1)}}, ScaleData_IM3523, OpenData_IM3523, ShortData_IM3523, LoadData_IM3523}
            SaveSetting(table, AdjustSettingData)
        Next
        ' The return value is ignored, so a KEYLock entry is written even if this query fails,
        ' holding whatever keylock then contains.
        Communication.SendAndReceive(":KEYLock?", keylock, TimeoutDefault, False)

        InitialData.SetParameter(sd.FileName)
        ' Now is the PC's local time, so SaveDate records the local clock.
        InitialData.SetDateTime("Special", "SaveDate", Now)
        InitialData.SetString("Special", "Version", My.Application.Info.Version.ToString())
        InitialData.SetString("Special", "KEYLock", keylock)
        InitialData.SetSection("Panel", New List(Of KeyValuePair(Of String, String)))
        InitialData.SetSection("CommonSetting0", CommonSettingData)
        InitialData.SetSection("AdjustSetting0", AdjustSettingData)
        ' SaveSetting returns the same list it was given, so a fresh list passed in here comes
        ' back filled and is stored directly as the section.
        InitialData.SetSection("ContMeasSetting", SaveSetting(ContMeas_IM3523, New List(Of KeyValuePair(Of String, String))))
        InitialData.SetSection("SubSetting", SaveSetting(SubSetup_IM3523, New List(Of KeyValuePair(Of String, String))))

        MessageBox.Show("Settings saved.", My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Btn_Save.Enabled = True
        Btn_Exit.Enabled = True
        Cursor = SavedCursor

    End Sub

    Private Sub Btn_Exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Exit.Click
        Close()
    End Sub

    ''' <summary>
    ''' Sends the query form of each {set, query} row and adds "set form=reply" to the list, the
    ''' pair Form_LoadSetting sends back as "key value". Rows without a reply are left out.
    ''' </summary>
    Private Function SaveSetting(ByVal Table As String(,), ByVal SettingDataList As List(Of KeyValuePair(Of String, String))) As List(Of KeyValuePair(Of String, String))
        Dim reply As String = ""

        ' Rows run along dimension 0. Column 0 holds the set form that becomes the key, and column
        ' 1 holds the query form that is sent.
        For ii As Integer = 0 To Table.GetUpperBound(0)
            ' The reply variable is shared by all rows and is used only when SendAndReceive
            ' reports success, so a row that gets no reply adds nothing.
            If Communication.SendAndReceive(Table(ii, 1), reply, TimeoutDefault, False) Then
                ' Trim removes padding spaces from the key, so a set form written with a trailing
                ' space is stored without it.
                SettingDataList.Add(New KeyValuePair(Of String, String)(Table(ii, 0).Trim, reply))
            End If
        Next
        Return SettingDataList
    End Function

End Class
