' Main launcher window for an instrument connection. On load it applies the saved language, hides
' the transformer button, moves the LCR and analyzer buttons closer together, fills the interface
' choices and runs the model and setup initialisers. Each action that needs the instrument calls
' PortOpen. PortOpen builds the shared Communication object for the checked interface (serial,
' GPIB, USB serial or LAN), opens it, identifies the model unless commtime is set, and reads the
' terminator. On success the caller hides this form, shows a modal child form, disposes it, closes
' Communication and shows this form again.
Imports System.Globalization
Imports System.Threading
Imports System.Text.RegularExpressions
Imports System.Net

Public Class Form_Main

    Private Sub Form_Main_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        'Set form icon
        Me.Icon = My.Resources.ANA

        ' Culture is set before any other initialisation, so the resource strings and number
        ' formats used from here on follow the chosen language.
        LanguageSet()

        'Remove Load/Save settings function
        ToolToolStripMenuItem.DropDownItems.Remove(SaveSettingsToolStripMenuItem)
        ToolToolStripMenuItem.DropDownItems.Remove(LoadSettingsToolStripMenuItem)

        'Force refresh the controls
        Call Me.Refresh()
        Call Gbx_Interface.Refresh()

        Btn_Trans.Visible = False

        ' w is one eighth of the gap between the two buttons' left edges, and each button moves w
        ' toward the other, so the gap shrinks by a quarter. For example, lefts of 40 and 360 give
        ' w = 40, and the new lefts are 80 and 320.
        Dim w As Integer = CInt((Btn_Analyzer.Left - Btn_LCR.Left) / 8)
        Btn_LCR.Left = Btn_LCR.Left + w
        Btn_Analyzer.Left = Btn_Analyzer.Left - w

        InitInterface()
        Call InitModel()
        Call InitBasicSetup()
        Call InitDcrSetup()

    End Sub

    Private Sub LanguageSet()

        'Take application start up language from Settings file
        If My.Settings.Language = "AUTO" Then
            ' Any setting other than "AUTO" is passed straight to CreateSpecificCulture, which
            ' throws if the text is not a recognised culture name.
            aplilang = defaultlang
        Else : aplilang = My.Settings.Language
        End If

        'Set the Culture and UI Culture
        Thread.CurrentThread.CurrentCulture = CultureInfo.CreateSpecificCulture(aplilang)
        ' Both cultures refer to the same object, so resource lookup and formatting always agree.
        Thread.CurrentThread.CurrentUICulture = Thread.CurrentThread.CurrentCulture

    End Sub

    Private Sub StartApp(m As Integer)

        ' PortOpen shows its own warning when it fails, so nothing else is done on that path. Once
        ' the port is open, it is closed below whether or not CheckMode accepts the mode.
        If PortOpen() Then
            If CheckMode(m) Then
                ' Dispose after ShowDialog releases the default form instance. The next use of the
                ' form name then creates a fresh form with no state from the last run.
                Me.Visible = False
                ' This selects on mode, not on m. The LCR and transformer modes both open Form_LCR.
                Select Case mode
                    Case _MODE.LCR
                        Form_LCR.ShowDialog()
                        Form_LCR.Dispose()
                    Case _MODE.TRANSFORMER
                        Form_LCR.ShowDialog()
                        Form_LCR.Dispose()
                    Case _MODE.ANALYZER
                        Form_Analyzer.ShowDialog()
                        Form_Analyzer.Dispose()
                End Select
                Me.Visible = True
            Else : ModeNG()
            End If
            Communication.Close()
        End If

    End Sub

    Private Sub InterfaceNG()

        MessageBox.Show(My.Resources.ConnectErr1 & vbCrLf _
                     & My.Resources.ConnectErr2 & vbCrLf _
                     & My.Resources.ConnectErr3 + vbCrLf _
                     & My.Resources.ConnectErrRs + vbCrLf _
                     & My.Resources.ConnectErrGPIB + vbCrLf _
                     & My.Resources.ConnectErrUSB + vbCrLf _
                     & My.Resources.ConnectErrLAN, _
                        My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
    End Sub

    Private Sub ModeNG()

        MessageBox.Show(My.Resources.ModeErr, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
    End Sub

    Private Sub InitInterface()
        'Initialize RS232C/USB, GPIB and LAN interface settings
        Call InitSerialPort()
        Call InitGPIB()
        Call InitLAN()
    End Sub

    'Open Communication Port
    Private Function PortOpen() As Boolean

        ' True means the port is open and ready; it is the return value.
        Dim succeeded As Boolean = False
        ' The saved cursor is restored at L0, which every exit path reaches, including the GoTo
        ' jumps.
        Dim cursorsave As Cursor = Me.Cursor

        Me.Cursor = Cursors.WaitCursor

        If Rbtn_RS.Checked Then
            Communication = New Communication_Serial(Communication_Base.INTERFACE_TYPE.RS232C, Communication_Base.TERMINATOR_TYPE.ANY, Cbx_RS_port.Text, StringToInteger(Cbx_RS_speed.Text, succeeded))
        ElseIf Rbtn_GPIB.Checked Then
            Communication = New Communication_GPIB(Communication_Base.INTERFACE_TYPE.GPIB, Communication_Base.TERMINATOR_TYPE.ANY, 0, StringToByte(Cbx_GPIB_address.Text, succeeded), 0)
        ElseIf Rbtn_USB.Checked Then
            ' This pulls the COM name from the parentheses in the USB display text. For example,
            ' "USB Serial Device (COM7)" gives "COM7". With no match an empty name is passed on,
            ' and the baud rate is fixed at 9600.
            Dim r As Regex = New Regex("\((COM\d+)\)", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
            Dim m As Match = r.Match(Cbx_USB_port.Text)
            Dim port_name As String
            If ((m.Success And (m.Groups.Count >= 2))) Then port_name = m.Groups(1).Value Else port_name = ""
            Communication = New Communication_Serial(Communication_Base.INTERFACE_TYPE.USB, Communication_Base.TERMINATOR_TYPE.ANY, port_name, 9600)
        ElseIf Rbtn_LAN.Checked Then

            ' The zero address only fills the variable until TryParse replaces it. TryParse
            ' accepts both IPv4 and IPv6 text.
            Dim ipaddr As IPAddress = New IPAddress(0L)
            succeeded = System.Net.IPAddress.TryParse(Tbx_LAN_address.Text, ipaddr)
            If Not succeeded Then
                MessageBox.Show(My.Resources.LANInvalidIPAddress, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                GoTo L0
            End If

            Dim port As Integer = StringToInteger(Tbx_LAN_port.Text, succeeded)
            If Not succeeded Then
                MessageBox.Show(My.Resources.LANInvalidPortNumber, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                GoTo L0
            End If

            Communication = New Communication_LAN(Communication_Base.INTERFACE_TYPE.LAN, Communication_Base.TERMINATOR_TYPE.ANY, ipaddr, port)
        Else
            ' This branch is reached only when no interface radio button is checked.
            succeeded = False
            InterfaceNG()
            GoTo L0

        End If

        ' From here on, succeeded reflects only whether Open succeeded.
        succeeded = Communication.Open

        If succeeded Then
            ' commtime is True only during the communication time test, which skips model
            ' identification. If SetModel fails, the port is closed and False is returned with the
            ' unsupported-model message.
            If commtime = False Then
                succeeded = SetModel()
                If Not succeeded Then
                    Communication.Close()
                    MsgBox(My.Resources.UnsupportedModel)
                    GoTo L0
                End If
            End If

            'Get receive terminator
            succeeded = GetTerminator()
            ' A failed terminator query closes the port and shows the generic connection warning.
            ' On success the port stays open, and the caller must close it.
            If Not succeeded Then
                Communication.Close()
                InterfaceNG()
            End If
        Else
            InterfaceNG()

        End If
L0:
        Me.Cursor = cursorsave
        Return succeeded
    End Function
    Private Sub InitGPIB()
        ' This selects the second entry, so the GPIB address list must hold at least two items or
        ' the assignment throws.
        Cbx_GPIB_address.SelectedIndex = 1
    End Sub
    'Initialize LAN Interface Settings
    Private Sub InitLAN()
        'Do nothing

    End Sub
    'Initialize Serial Port Settings
    Private Sub InitSerialPort()
        ' Serial ports are sorted by key (the port name), and USB devices by value (the display
        ' text). The display text is what the USB combo shows and what PortOpen later parses for
        ' the COM name.
        Dim RsPorts As New Dictionary(Of String, String)
        Dim USBPorts As New Dictionary(Of String, String)

        Dim i As Integer = 0
        Dim brilavel_located As Boolean = False

        Cbx_RS_port.Items.Clear()
        Cbx_USB_port.Items.Clear()

        'Enum the serial ports
        EnumSerialPorts(RsPorts)
        EnumUSBDevices(USBPorts)

        'Sort the dictionary collection
        Dim RsPorts_sorted = (From key In RsPorts Order By key.Key).ToList()
        Dim UsbPorts_sorted = (From key In USBPorts Order By key.Value).ToList()

        'Add sorted RS232 Ports list to drop down list
        If RsPorts_sorted.Count = 0 Then
            ' With no ports found, the serial controls are disabled so that no empty port can be
            ' chosen.
            Rbtn_RS.Enabled = False
            Cbx_RS_port.Enabled = False
            Cbx_RS_speed.Enabled = False
        Else
            For Each Port As KeyValuePair(Of String, String) In RsPorts_sorted
                Cbx_RS_port.Items.Add(Port.Key)
            Next
            Rbtn_RS.Enabled = True
            Cbx_RS_port.Enabled = True
            Cbx_RS_speed.Enabled = True
            ' This assumes the speed list already has at least one entry.
            Cbx_RS_port.SelectedIndex = 0
            Cbx_RS_speed.SelectedIndex = 0
        End If
        'Add sorted USB Ports list to drop down list
        If UsbPorts_sorted.Count = 0 Then
            Rbtn_USB.Enabled = False
            Cbx_USB_port.Enabled = False
        Else
            For Each Port As KeyValuePair(Of String, String) In UsbPorts_sorted

                Cbx_USB_port.Items.Add(Port.Value)
                If Port.Value.IndexOf("BRILAVEL") >= 0 Then
                    ' An entry containing "BRILAVEL" is preselected. If several match, the last
                    ' one wins. Otherwise the first entry is used.
                    Cbx_USB_port.SelectedIndex = i
                    brilavel_located = True
                End If
                ' i matches the combo index of the item just added, because the list was cleared
                ' before filling.
                i = i + 1
            Next
            Rbtn_USB.Enabled = True
            Cbx_USB_port.Enabled = True
            If Not brilavel_located Then Cbx_USB_port.SelectedIndex = 0
        End If

    End Sub

    Private Sub ExitToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExitToolStripMenuItem.Click

        Me.Close()

    End Sub

    Private Sub CalcAccuracyToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CalcAccuracyToolStripMenuItem.Click

        ' The calculation tools use the same hide, show and dispose pattern but never open the
        ' port.
        Me.Visible = False
        Form_Accur.ShowDialog()
        Form_Accur.Dispose()
        Me.Visible = True
    End Sub

    Private Sub CalcMeasureRangeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CalcMeasureRangeToolStripMenuItem.Click

        Me.Visible = False
        Form_MeasRange.ShowDialog()
        Form_MeasRange.Dispose()
        Me.Visible = True
    End Sub

    Private Sub HardCopyToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles HardCopyToolStripMenuItem.Click

        If PortOpen() Then
            ' Hard copy is offered only for model codes 0 to 4. Both branches close the port that
            ' PortOpen left open.
            If Model = 0 Or Model = 1 Or Model = 2 Or Model = 3 Or Model = 4 Then
                Me.Visible = False
                Form_HardCopy.ShowDialog()
                Form_HardCopy.Dispose()
                Communication.Close()
                Me.Visible = True
            Else : MessageBox.Show(My.Resources.ConnectModel, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Communication.Close()
            End If
        End If
    End Sub

    Private Sub CommunicationTimeTestToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CommunicationTimeTestToolStripMenuItem.Click


        ' The flag must be set before PortOpen so that SetModel is skipped. It is reset on both
        ' paths so that later actions identify the model again.
        commtime = True

        If PortOpen() Then

            Me.Visible = False
            Form_CommTime.ShowDialog()
            Form_CommTime.Dispose()
            Communication.Close()
            commtime = False
            Me.Visible = True
        Else : commtime = False
        End If
    End Sub

    Private Sub OptionToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OptionToolStripMenuItem.Click

        Form_Option.ShowDialog()
        Form_Option.Dispose()
        ' The language is applied again in case the options dialog changed it. Refresh only
        ' repaints: texts already assigned to controls are not reloaded from resources.
        LanguageSet()
        Call Me.Refresh()
    End Sub

    Private Sub VersionToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles VersionToolStripMenuItem.Click

        Form_Version.ShowDialog()
        Form_Version.Dispose()
    End Sub

    Private Sub Btn_LCR_Click(sender As Object, e As EventArgs) Handles Btn_LCR.Click

        Call StartApp(_MODE.LCR)
    End Sub

    Private Sub Btn_Analyzer_Click(sender As Object, e As EventArgs) Handles Btn_Analyzer.Click

        Call StartApp(_MODE.ANALYZER)
    End Sub

    Private Sub Btn_Trans_Click(sender As Object, e As EventArgs) Handles Btn_Trans.Click

        Call StartApp(_MODE.TRANSFORMER)
    End Sub

    Private Sub Btn_update_Click(sender As Object, e As EventArgs) Handles Btn_update.Click

        Dim cursorsave As Cursor = Me.Cursor
        Me.Cursor = Cursors.WaitCursor
        'Reset all controls to its default state
        Call InitInterface()
        Me.Cursor = cursorsave
    End Sub

    Private Sub Btn_EXIT_Click(sender As Object, e As EventArgs) Handles Btn_EXIT.Click

        Me.Close()
    End Sub

    Private Sub SaveSettingsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SaveSettingsToolStripMenuItem.Click

        ' Same pattern as the other instrument actions: open the port, run the dialog modally,
        ' dispose it, then close the port before showing this form again.
        If PortOpen() Then
            Me.Visible = False
            Form_SaveSetting.ShowDialog()
            Form_SaveSetting.Dispose()
            Communication.Close()
            Me.Visible = True
        End If

    End Sub

    Private Sub LoadSettingsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LoadSettingsToolStripMenuItem.Click

        If PortOpen() Then
            Me.Visible = False
            Form_LoadSetting.ShowDialog()
            Form_LoadSetting.Dispose()
            Communication.Close()
            Me.Visible = True
        End If
    End Sub
End Class
