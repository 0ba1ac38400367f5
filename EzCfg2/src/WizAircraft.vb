' Shows and edits the aircraft identity of the connected instrument held in EDM: tail number,
' cylinder count, twin-engine flags, Hobbs hours and, for a locked primary configuration, the
' manufacturer, model and engine. LoadData is the entry point; it refills the controls from EDM
' while LoadingData is set, so the change handlers don't write those values back. In AutoLoad mode
' it looks up the model row by EDM.Cfg.AC_Type, then loads gauges, manufacturer and engine using
' IDs from that row. Each lookup makes a new dataset, rewrites its adapter's SelectCommand text,
' fills and copies the first row into labels and EDM.Cfg. The ac_data row is shared state, so
' LoadModel or LoadPrimaryData must run before anything that reads it.
Option Strict Off
Option Explicit On 

Imports System.Data.OleDb

Partial Public Class WizAircraft
    Inherits WizardPanel.WizardPanel

    Friend WithEvents TailNo As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Each adapter has its SelectCommand text replaced before every Fill, so one adapter serves
    ''' any key; the matching dataset field is replaced by a new instance on each lookup.
    ''' </summary>
    Friend WithEvents daManufacturers As Mono.Data.Sqlite.SqliteDataAdapter
    Friend WithEvents DsManufacturers1 As EzCfg2.dsManufacturers
    Friend WithEvents daModelSpecs As Mono.Data.Sqlite.SqliteDataAdapter
    Friend WithEvents DsModelSpecs1 As EzCfg2.dsModelSpecs
    Friend WithEvents NonPrimaryMsg As System.Windows.Forms.Label
    Friend WithEvents EDMHobs As System.Windows.Forms.Label
    Friend WithEvents daEngineData As Mono.Data.Sqlite.SqliteDataAdapter
    Friend WithEvents DsEngineData1 As EzCfg2.dsEngineData
    Friend WithEvents PrimaryPanel As System.Windows.Forms.Panel
    Friend WithEvents tbModel As System.Windows.Forms.Label
    Friend WithEvents tbManufacturer As System.Windows.Forms.Label
    Friend WithEvents lblMfr As System.Windows.Forms.Label
    Friend WithEvents tbEngine As System.Windows.Forms.Label
    Friend WithEvents lblEngine As System.Windows.Forms.Label
    Friend WithEvents NumericAirHobs As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericEngHobs As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnHobsUpdate As System.Windows.Forms.Button
    Friend WithEvents lblAirHobs As System.Windows.Forms.Label
    Friend WithEvents lblEngHobs As System.Windows.Forms.Label
    Friend WithEvents lblAirframeHobbs As System.Windows.Forms.Label
    Friend WithEvents lblEngHobbs As System.Windows.Forms.Label
    Friend WithEvents NumberOfCyls As System.Windows.Forms.ComboBox
    Friend WithEvents cbLeftEngine As System.Windows.Forms.CheckBox
    Friend WithEvents cbRightEngine As System.Windows.Forms.CheckBox

#Region " m_PrimaryShown "

    ''' <summary>
    ''' LoadData sets this after showing the primary-instrument notice and checks it, so the notice
    ''' is not repeated when the panel is reloaded.
    ''' </summary>
    Public Property PrimaryShown() As Boolean
        Get
            Return m_PrimaryShown
        End Get
        Set(ByVal Value As Boolean)
            m_PrimaryShown = Value
        End Set
    End Property
    Private m_PrimaryShown As Boolean

#End Region

#Region " Primary Configuration "

    ''' <summary>
    ''' LoadPrimaryData compares a row's Aircraft_Mfr with this value; matching rows get AC_Type
    ''' EXPERIMENTAL_STR instead of their own name.
    ''' </summary>
    Const EXPERIMENTAL_MFR As Integer = 47
    Const EXPERIMENTAL_STR As String = "EXPERIMENTAL"
    ''' <summary>
    ''' Returns True only when a row is found; with no match, Manufacturers(0) throws and the catch
    ''' hides both labels and returns False.
    ''' </summary>
    Private Function LoadManufacturers(ByVal mfr As Integer) As Boolean

        Try
            DsManufacturers1 = New dsManufacturers
            DbgOut("Searching aircraft database for manufacturer=" & mfr)
            ' The integer is appended as is, e.g. mfr=12 gives "SELECT * FROM MANUFACTURERS WHERE
            ' Mfr_ID=12".
            daManufacturers.SelectCommand.CommandText = "SELECT * FROM MANUFACTURERS WHERE Mfr_ID=" & mfr
            daManufacturers.Fill(DsManufacturers1)
            tbManufacturer.Text = DsManufacturers1.Manufacturers(0).Mfr_Name
            tbManufacturer.Visible = True
            lblMfr.Visible = True
            Return True
        Catch ex As Exception
            lblMfr.Visible = False
            tbManufacturer.Visible = False
        End Try

        Return False

    End Function
    ''' <summary>
    ''' True while LoadData runs, so TailNo_TextChanged and Hobs_ValueChanged ignore control updates
    ''' made by code.
    ''' </summary>
    Dim LoadingData As Boolean
    ''' <summary>
    ''' First row of the last LoadModel or LoadPrimaryData query, or Nothing when no row matched.
    ''' </summary>
    Private ac_data As dsModelSpecs.AircraftRow
    Private ac_name As String
    ''' <summary>
    ''' Looks the model up by name and copies tank, fuel-table, temperature-unit and horsepower data
    ''' into EDM. It returns True whether or not a row matched; only a failed query closes the
    ''' parent form and returns False.
    ''' </summary>
    Friend Function LoadModel(ByVal Model As String) As Boolean
        Try
            DsModelSpecs1 = New dsModelSpecs
            ' Quotes are doubled for SQL, so Model "A'B" becomes WHERE Name='A''B'.
            daModelSpecs.SelectCommand.CommandText = "SELECT * FROM AIRCRAFT WHERE Name='" & Replace(Model, "'", "''") & "'"
            daModelSpecs.Fill(DsModelSpecs1)
            If DsModelSpecs1.Aircraft.Rows.Count = 0 Then
                ac_data = Nothing
            Else
                ac_data = CType(DsModelSpecs1.Aircraft.Rows(0), dsModelSpecs.AircraftRow)


                ' Primary Configuration tank data
                If ac_data.MainTankSize < 65536 Then EDM.MainTankSize = ac_data.MainTankSize
                ' As for the main tank on the line above, sizes of 65536 or more are skipped and
                ' leave the EDM value unchanged; slot 4's value can be overwritten again by a
                ' fifth calibration point below.
                If ac_data.LeftTankSize < 65536 Then EDM.Cfg.lvl_lft(4).val = ac_data.LeftTankSize
                If ac_data.RightTankSize < 65536 Then EDM.Cfg.lvl_rht(4).val = ac_data.RightTankSize

                ' Each positive reading fills its slot and zeroes the next slot's reading, so the
                ' table ends after the last positive point. E.g. LRdg1=10, LRdg2=20, LRdg3=0 fills
                ' slots 0 and 1, sets lvl_lft(2).rdg to 0 and leaves slots 3 and 4 alone. If a
                ' column throws, the remaining points are skipped and the message is logged.
                Try
                    If (ac_data.LRdg1 > 0) Then
                        EDM.Cfg.lvl_lft(0).rdg = ac_data.LRdg1
                        EDM.Cfg.lvl_lft(0).val = ac_data.LGal1
                        EDM.Cfg.lvl_lft(1).rdg = 0
                        ' The first left point is also copied into clLTL, reading at index 0 and
                        ' gallons at index 1.
                        clLTL(0) = ac_data.LRdg1 : clLTL(1) = ac_data.LGal1
                    End If
                    If (ac_data.LRdg2 > 0) Then
                        EDM.Cfg.lvl_lft(1).rdg = ac_data.LRdg2
                        EDM.Cfg.lvl_lft(1).val = ac_data.LGal2
                        EDM.Cfg.lvl_lft(2).rdg = 0
                    End If
                    If (ac_data.LRdg3 > 0) Then
                        EDM.Cfg.lvl_lft(2).rdg = ac_data.LRdg3
                        EDM.Cfg.lvl_lft(2).val = ac_data.LGal3
                        EDM.Cfg.lvl_lft(3).rdg = 0
                    End If
                    If (ac_data.LRdg4 > 0) Then
                        EDM.Cfg.lvl_lft(3).rdg = ac_data.LRdg4
                        EDM.Cfg.lvl_lft(3).val = ac_data.LGal4
                        EDM.Cfg.lvl_lft(4).rdg = 0
                    End If
                    If (ac_data.LRdg5 > 0) Then
                        EDM.Cfg.lvl_lft(4).rdg = ac_data.LRdg5
                        EDM.Cfg.lvl_lft(4).val = ac_data.LGal5
                    End If

                    ' The right tank follows the same pattern, and its first point is copied into
                    ' clRTL.
                    If (ac_data.RRdg1 > 0) Then
                        EDM.Cfg.lvl_rht(0).rdg = ac_data.RRdg1
                        EDM.Cfg.lvl_rht(0).val = ac_data.RGal1
                        EDM.Cfg.lvl_rht(1).rdg = 0
                        clRTL(0) = ac_data.RRdg1 : clRTL(1) = ac_data.RGal1
                    End If
                    If (ac_data.RRdg2 > 0) Then
                        EDM.Cfg.lvl_rht(1).rdg = ac_data.RRdg2
                        EDM.Cfg.lvl_rht(1).val = ac_data.RGal2
                        EDM.Cfg.lvl_rht(2).rdg = 0
                    End If
                    If (ac_data.RRdg3 > 0) Then
                        EDM.Cfg.lvl_rht(2).rdg = ac_data.RRdg3
                        EDM.Cfg.lvl_rht(2).val = ac_data.RGal3
                        EDM.Cfg.lvl_rht(3).rdg = 0
                    End If
                    If (ac_data.RRdg4 > 0) Then
                        EDM.Cfg.lvl_rht(3).rdg = ac_data.RRdg4
                        EDM.Cfg.lvl_rht(3).val = ac_data.RGal4
                        EDM.Cfg.lvl_rht(4).rdg = 0
                    End If
                    If (ac_data.RRdg5 > 0) Then
                        EDM.Cfg.lvl_rht(4).rdg = ac_data.RRdg5
                        EDM.Cfg.lvl_rht(4).val = ac_data.RGal5
                    End If


                Catch ex As Exception
                    DbgOut("No fuel table in database")
                End Try
                Try
                    ' Fahrenheit is set first, so every model ends in Fahrenheit unless the row
                    ' flag or clEngTempInC says otherwise.
                    EDM.Cfg.EGT_Is_F = True
                    EDM.Cfg.OAT_Is_F = True
                    ' Both the EGT and OAT units switch to Celsius here when engine temperatures
                    ' are in Celsius.
                    If ac_data.EngTempInC Or clEngTempInC Then
                        EDM.Cfg.EGT_Is_F = False
                        EDM.Cfg.OAT_Is_F = False
                    End If
                Catch ex As Exception
                End Try
                Try
                    ' If the column can't be read, the catch leaves the previous hpwr_val in
                    ' place.
                    EDM.Cfg.hpwr_val = ac_data.RatedHP
                Catch ex As Exception
                End Try
            End If
            ' Shows the Model argument that was loaded.
            tbModel.Text = Model
            tbModel.Visible = True

            Return True


        Catch ex As Exception
            ' The error is shown in full, and the parent form closes before False is returned.
            DbgOut("Error loading aircraft model data")
            MsgBox("Error loading aircraft model data: " & ex.ToString)
            ParentForm.Close()
        End Try

        Return False


    End Function

    ''' <summary>
    ''' First row of the last LoadEngineData query.
    ''' </summary>
    Private engine As dsEngineData.EngineRow
    ''' <summary>
    ''' Builds the engine label piece by piece; e.g. Manufacturer "M", Engine_Type "T", 6 cylinders,
    ''' turbo, not injected gives "M T (6 cyls. turbo)". Sets the EDM constants, returns True once a
    ''' row is found, and hides the labels and returns False otherwise.
    ''' </summary>
    Private Function LoadEngineData(ByVal EngID As Integer) As Boolean

        Try
            DsEngineData1 = New dsEngineData
            DbgOut("Loading engine data")
            daEngineData.SelectCommand.CommandText = "SELECT * FROM ENGINE WHERE Engine_ID=" & EngID
            daEngineData.Fill(DsEngineData1)
            ' With no matching row, Engine(0) throws and the outer catch hides the engine labels.
            engine = DsEngineData1.Engine(0)
            Try
                tbEngine.Text = engine.Manufacturer & " " & engine.Engine_Type & " ("
            Catch ex As Exception
                DbgOut(ex.ToString)
            End Try
            ' An error in any piece abandons the rest of the label, and the closing parenthesis
            ' too.
            Try
                If engine.Cylinders > 0 Then
                    NumberOfCyls.Text = engine.Cylinders.ToString
                    tbEngine.Text &= engine.Cylinders & " cyls."
                End If
                If engine.Turbo Then
                    tbEngine.Text &= " turbo"
                End If
                If engine.Injected Then
                    tbEngine.Text &= " injected"
                End If
                tbEngine.Text &= ")"
            Catch ex As Exception
            End Try
            ' The constant pair is chosen from the Turbo flag alone; if the flag can't be read,
            ' the catch keeps the earlier values.
            Try
                If engine.Turbo Then
                    EDM.Cfg.hp_c = 108
                    EDM.Cfg.eng_constant = 1375
                Else
                    EDM.Cfg.hp_c = 120
                    EDM.Cfg.eng_constant = 1495
                End If
            Catch ex As Exception
            End Try
            Try
                ' Carbureted is the inverse of Injected.
                EDM.Cfg.Carbureted = Not engine.Injected
            Catch ex As Exception
            End Try

            lblEngine.Visible = True
            tbEngine.Visible = True

            Return True
        Catch ex As Exception
            lblEngine.Visible = False
            tbEngine.Visible = False
        End Try

        Return False

    End Function

    ''' <summary>
    ''' Sets the manufacturer label and AC_Type to EXPERIMENTAL_STR, then loads the model row of
    ''' that name through LoadModel.
    ''' </summary>
    Private Sub SetExperimental()

        Try
            DbgOut("Setting type to 'EXPERIMENTAL'")
            tbManufacturer.Text = EXPERIMENTAL_STR
            EDM.Cfg.AC_Type = EXPERIMENTAL_STR
            If LoadModel(EDM.Cfg.AC_Type) Then
                tbModel.Text = EDM.Cfg.AC_Type
            End If
            tbManufacturer.Visible = True
        Catch ex As Exception
            DbgOut(ex.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' Hands the dialog the model adapter. Only OK returns True; Cancel shows a message, and any
    ''' other result returns False without one.
    ''' </summary>
    Public Function ShowTypeReset() As Boolean

        Dim tr As New TypeReset
        tr.daModels = daModelSpecs
        Select Case tr.ShowDialog(Me)
            Case DialogResult.Cancel
                MessageBox.Show("Reset Cancelled", "EzConfig II", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Case DialogResult.OK
                Return True
        End Select


        Return False

    End Function

    Public Sub LoadData()

        ' Set before the Try and cleared after it, so the handlers are blocked for the whole load
        ' even when it fails.
        LoadingData = True
        Try
            ' An unlocked primary configuration only shows NonPrimaryMsg. A locked one checks
            ' AC_Type, outside AutoLoad.
            If Not PrimaryCfgLocked() Then
                NonPrimaryMsg.Visible = True
            Else

                NonPrimaryMsg.Visible = False
                If Not AutoLoad Then
                    If (EDM.Cfg.AC_Type = EXPERIMENTAL_STR) Or (EDM.Cfg.AC_Type = "") Then
                        If (Prefs.DebugLevel And 0) Then
                            MessageBox.Show("Invalid Primary Configuration Key Detected", _
                            "Fatal Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Form.ActiveForm.Close()
                            End
                        End If
                    ElseIf Not PrimaryShown And Not AutoLoad Then
                        ' The notice appears only for a PRIMARY key type, and only while
                        ' PrimaryShown is False.
                        Select Case CfgKeyType
                            Case KEY_TYPE.PRIMARY
                                MessageBox.Show("This instrument configured as a primary instrument for" & vbCrLf & _
                                                EDM.Cfg.AC_Type & " operations", _
                                                "Configuring " & EDM.TailNumber, MessageBoxButtons.OK, MessageBoxIcon.Information)
                                PrimaryShown = True
                        End Select
                    End If
                End If

            End If

            ' Trim removes leading and trailing underscores only, e.g. "N123__" becomes "N123".
            TailNo.Text = EDM.TailNumber.Trim("_"c) ' Strip '_' padding characters
            NumberOfCyls.Text = EDM.Cylinders.ToString
            ' The cylinder box is enabled and whitened only for an unlocked primary configuration;
            ' otherwise it keeps its designer state.
            If Not PrimaryCfgLocked() Then
                NumberOfCyls.Enabled = True
                NumberOfCyls.BackColor = Color.White
            End If

            Try
                Me.btnHobsUpdate.Visible = False
                ' Fixed-point "f" formatting shows the culture's default decimals, e.g. 123.4
                ' becomes "123.40 Hrs".
                Me.EDMHobs.Text = EDM.EDM_HOBS.ToString("f") & " Hrs"
                Me.lblAirframeHobbs.Text = EDM.Airframe_HOBS.ToString("f") & " Hrs"
                Me.lblEngHobbs.Text = EDM.Engine_HOBS.ToString("f") & " Hrs"
                ' Value throws when the hours fall outside the NumericUpDown's range; the catch
                ' then hides every Hobbs control.
                Me.NumericAirHobs.Value = EDM.Airframe_HOBS
                Me.NumericEngHobs.Value = EDM.Engine_HOBS
                ' The editable boxes replace the labels only when DebugLevel has bit 128 set and
                ' DBPath contains "Production", ignoring case; with strict typing off, the Boolean
                ' takes part in the And as -1 or 0.
                If (Prefs.DebugLevel And 128 And (InStr(Prefs.DBPath, "Production", CompareMethod.Text) > 0)) Then
                    Me.lblAirframeHobbs.Visible = False
                    Me.lblEngHobbs.Visible = False
                    Me.NumericAirHobs.Visible = True
                    Me.NumericEngHobs.Visible = True
                End If
            Catch ex As Exception
                Me.NumericAirHobs.Visible = False
                Me.NumericEngHobs.Visible = False
                Me.lblAirHobs.Visible = False
                Me.lblEngHobs.Visible = False
                Me.lblAirframeHobbs.Visible = False
                Me.lblEngHobbs.Visible = False
            End Try

            ' Hidden first and shown again only for a locked primary configuration on an
            ' instrument version above 106.
            PrimaryPanel.Visible = False

            If EDM.Version > 106 Then
                If PrimaryCfgLocked() Then
                    PrimaryPanel.Visible = True
                    Try
                        If Not AutoLoad And ((EDM.Cfg.AC_Type = EXPERIMENTAL_STR) Or (EDM.Cfg.AC_Type = "")) Then
                            If (Prefs.DebugLevel And 0) Then
                                MessageBox.Show("Invalid Primary Configuration Key Detected", _
                                "Fatal Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Form.ActiveForm.Close()
                                End
                            End If
                        Else

                            ' With a usable type, only the model name is shown; in AutoLoad the
                            ' Load functions below show the manufacturer and engine labels again.
                            tbManufacturer.Visible = False
                            tbEngine.Visible = False
                            lblMfr.Visible = False
                            lblEngine.Visible = False
                            tbModel.Text = EDM.Cfg.AC_Type

                        End If
                    Catch ex As Exception
                        DbgOut(ex.ToString)
                    End Try
                End If

                ' Both twin flags are cleared on every load, and the checkboxes are set to match,
                ' so a CheckedChanged they raise writes the same False back.
                EDM.Cfg.TwinLeft = False
                EDM.Cfg.TwinRight = False
                cbRightEngine.Checked = EDM.Cfg.TwinRight
                cbLeftEngine.Checked = EDM.Cfg.TwinLeft


                If AutoLoad Then
                    ' With MIRORO_Display set, the model looked up is always "G120".
                    If EDM.Cfg.MIRORO_Display Then EDM.Cfg.AC_Type = "G120"
                    ' LoadModel must come first, because LoadGauges, LoadManufacturers and
                    ' LoadEngineData read ac_data. If no row matched, ac_data is Nothing, and
                    ' reading Model_ID throws into the outer catch, which sets the error status.
                    If LoadModel(EDM.Cfg.AC_Type) Then
                        DbgOut("Initializing all gauges to default values")
                        EDM.LoadDfltDisplay()
                        ' A gauge load failure closes the active form and ends the process.
                        If Not LoadGauges(ac_data.Model_ID, AutoLoad) Then
                            Form.ActiveForm.Close()
                            End
                        End If
                        LoadManufacturers(ac_data.Aircraft_Mfr)
                        LoadEngineData(ac_data.EngineType)
                    End If

                End If

            End If

            ' Status writes to the parent Wizard's status bar.
            Status = "Aircraft data loaded"


        Catch ex As Exception
            DbgOut(ex.ToString)
            Status = "Error loading aircraft data"
            ' The pause runs on the calling thread, so the panel doesn't respond for two seconds.
            Threading.Thread.Sleep(2000)
        End Try

        LoadingData = False

    End Sub
    ' Used to initialize only...on Primary Config selection 
    Friend Function LoadPrimaryData(ByVal Model_ID As Integer) As Boolean
        ' Looks the model up by Model_ID and sets AC_Type to its name, or to EXPERIMENTAL_STR when
        ' Aircraft_Mfr is EXPERIMENTAL_MFR. With no row, reading Aircraft_Mfr on Nothing throws,
        ' AC_Type stays unchanged and the function returns False.
        Try
            DsModelSpecs1 = New dsModelSpecs
            daModelSpecs.SelectCommand.CommandText = "SELECT * FROM AIRCRAFT WHERE Model_ID=" & Model_ID
            daModelSpecs.Fill(DsModelSpecs1)
            If DsModelSpecs1.Aircraft.Rows.Count = 0 Then
                ac_data = Nothing
            Else
                ac_data = CType(DsModelSpecs1.Aircraft.Rows(0), dsModelSpecs.AircraftRow)
            End If
            If ac_data.Aircraft_Mfr = EXPERIMENTAL_MFR Then
                ac_name = EXPERIMENTAL_STR
            Else
                ac_name = ac_data.Name
            End If
            EDM.Cfg.AC_Type = ac_name
            Return True
        Catch ex As Exception
        End Try
        Return False
    End Function

#End Region

    ''' <summary>
    ''' Reads or writes StatusBar1 on the parent Wizard. The setter ignores failures, such as a
    ''' parent that is not a Wizard; the getter does not.
    ''' </summary>
    Private Property Status() As String
        Get
            With CType(Parent, Wizard)
                Return .StatusBar1.Text
            End With
        End Get
        Set(ByVal Value As String)
            Try
                With CType(Parent, Wizard)
                    .StatusBar1.Text = Value
                End With
            Catch ex As Exception
            End Try
        End Set
    End Property

    ''' <summary>
    ''' Bit 128 of DebugLevel skips every check. Otherwise a tail number is required, and on
    ''' versions above 105 a primary instrument needs an AC_Type that is neither empty nor
    ''' EXPERIMENTAL_STR.
    ''' </summary>
    Public ReadOnly Property Valid() As Boolean
        Get
            If (Prefs.DebugLevel And 128) Then Return True

            If TailNo.Text.Length < 1 Then
                MessageBox.Show("Please provide aircraft tail number", "Tail number?", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return False
            End If

            If (EDM.Version > 105) Then
                If (EDM.Cfg.IsPrimary) Then
                    If ((EDM.Cfg.AC_Type = "") Or (EDM.Cfg.AC_Type = EXPERIMENTAL_STR)) Then
                        MessageBox.Show("Invalid aircraft manufacturer and model. Contact TELVERIA Tech Support.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Return False
                    End If
                End If
            End If

            Return True
        End Get
    End Property


    ' We used to prohibit tail numbers shorter than 3 chars but that changed with new ICAO regs
    Private Sub TailNo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TailNo.TextChanged
        ' Skips the text LoadData puts in the box.
        If LoadingData Then Return

        ' Clearing the box leaves EDM.TailNumber at its last non-empty value.
        If TailNo.Text.Length > 0 Then
            EDM.TailNumber = TailNo.Text
        End If
    End Sub

    ' Showing the count the instrument already has writes nothing, so LoadData leaves the probes
    ' as read; a count from the engine data or the user's pick is written.
    Private Sub NumberOfCyls_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumberOfCyls.SelectedIndexChanged
        ' The text is converted with CInt, so a box showing "6" while EDM holds 4 sets Cylinders
        ' to 6.
        If NumberOfCyls.Text <> EDM.Cylinders.ToString Then EDM.Cylinders = CInt(NumberOfCyls.Text)
    End Sub

    Private Sub cbLeftEngine_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbLeftEngine.CheckedChanged
        ' Each checkbox writes only its own twin flag, right away.
        EDM.Cfg.TwinLeft = cbLeftEngine.Checked
    End Sub

    Private Sub cbRightEngine_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbRightEngine.CheckedChanged
        EDM.Cfg.TwinRight = cbRightEngine.Checked
    End Sub

    Private Sub Hobs_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumericAirHobs.ValueChanged, NumericEngHobs.ValueChanged
        If LoadingData Then Return
        ' The update button appears only after the user changes a value; the values LoadData
        ' assigns are ignored.
        btnHobsUpdate.Visible = True
    End Sub

    ' The Hobbs setters write to the instrument at once and read the counters back.
    Private Sub btnHobsUpdate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnHobsUpdate.Click
        ' Both values are written together, whichever box changed, and the button is then hidden
        ' until the next edit.
        EDM.Airframe_HOBS = NumericAirHobs.Value
        EDM.Engine_HOBS = NumericEngHobs.Value
        btnHobsUpdate.Visible = False
    End Sub

    ''' <summary>
    ''' The selection dialog gets both the model and manufacturer adapters; on OK the panel is
    ''' reloaded through LoadData.
    ''' </summary>
    Private Sub btnTypeKey_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTypeKey.Click
        Dim ts As New TypeSelection
        ts.daModels = daModelSpecs
        ts.daMfrs = daManufacturers
        If ts.ShowDialog(Me) = DialogResult.OK Then LoadData()
    End Sub

    ''' <summary>
    ''' A confirmed reset reloads the panel, just as a type selection does.
    ''' </summary>
    Private Sub btnTypeReset_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTypeReset.Click
        If ShowTypeReset() Then LoadData()
    End Sub

    ' The shipped database holds no gauge sets of their own, so a model's gauges are the EDM
    ' defaults.
    Private Function LoadGauges(ByVal Model_ID As Integer, ByVal AutoLoad As Boolean) As Boolean
        ' LoadData closes the form and ends the program when this returns False, so the result of
        ' LoadDfltDisplay decides that.
        Return EDM.LoadDfltDisplay()
    End Function

End Class
