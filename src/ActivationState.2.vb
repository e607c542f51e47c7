' Switches the enabled, visible and read-only state of controls on MainForm2 and GridEditorForm to
' match a named state, with one Select Case branch for each decoded state name. Most branches only
' set flags, but several read shared form state first: DataLoaded, IsFilterActive,
' HasPendingChanges, IsSaveEnabled, AutoSaveEnabled and table row counts. One branch also reads
' data through ErrorLogger.ReadLicense and ReadStatus, splits it into profile, expiry, holder and
' note fields, and rebuilds the status label. That branch can also show messages or call
' Application.Exit. No branch sets every control, so any control a branch leaves alone keeps
' whatever the previous call set, and the resulting UI depends on the order of calls.
Partial Friend Module ActivationState
#Region "Sub e Function"

    ''' <summary>
    ''' The state string is compared against each decoded case value from top to bottom, and only
    ''' the first match runs. If nothing matches, the call only writes the log entry and leaves
    ''' every control unchanged. Because the method sets WinForms control properties directly,
    ''' callers are expected to invoke it on the thread that owns the forms.
    ''' </summary>
    Public Sub ApplyActivationState(ByVal state As String)
        ' The entry is the decoded prefix joined to the raw state. It is written before the Select
        ' Case, so unmatched states are still recorded.
        WriteLogEntry(StringDecoder.Decode(-413647290) & state)
        Select Case state
            ' First branch: disables nearly every command and leaves only FeatureItem04 enabled,
            ' then refreshes the key and status text. It does not touch FeatureItem29, Button04,
            ' FeatureItem30 to FeatureItem35 or any GridEditorForm control, so those keep their
            ' earlier values.
            Case StringDecoder.Decode(-413558976)
                MainForm2.saveMenuItem.Enabled = False
                MainForm2.newMenuItem.Enabled = False
                MainForm2.Button02.Enabled = False
                MainForm2.Button03.Enabled = False
                MainForm2.FeatureItem01.Enabled = False
                MainForm2.MenuItem13.Enabled = False
                MainForm2.MenuItem15.Enabled = False
                MainForm2.FeatureItem02.Enabled = False
                MainForm2.MenuItem16.Enabled = False
                MainForm2.MenuItem12.Enabled = False
                MainForm2.MenuItem10.Enabled = False
                MainForm2.FeatureItem03.Enabled = False
                ' FeatureItem04 is set to True in every branch of this Select Case, so it stays
                ' enabled whichever state is applied.
                MainForm2.FeatureItem04.Enabled = True
                MainForm2.MenuItem23.Enabled = False
                MainForm2.MenuItem24.Enabled = False
                MainForm2.FeatureItem05.Enabled = False
                MainForm2.FeatureItem06.Enabled = False
                MainForm2.FeatureItem07.Enabled = False
                MainForm2.FeatureItem08.Enabled = False
                MainForm2.FeatureItem09.Enabled = False
                MainForm2.FeatureItem10.Enabled = False
                MainForm2.MenuItem27.Enabled = False
                MainForm2.MenuItem28.Enabled = False
                MainForm2.FeatureItem11.Enabled = False
                MainForm2.MenuItem29.Enabled = False
                MainForm2.MenuItem30.Enabled = False
                MainForm2.FeatureItem12.Enabled = False
                MainForm2.FeatureItem13.Enabled = False
                MainForm2.FeatureItem14.Enabled = False
                MainForm2.FeatureItem15.Enabled = False
                MainForm2.MenuItem31.Enabled = False
                MainForm2.FeatureItem16.Enabled = False
                MainForm2.FeatureItem17.Enabled = False
                MainForm2.MenuItem32.Enabled = False
                MainForm2.MenuItem42.Enabled = False
                MainForm2.FeatureItem18.Enabled = False
                MainForm2.FeatureItem19.Enabled = False
                MainForm2.FeatureItem20.Enabled = False
                MainForm2.FeatureItem21.Enabled = False
                MainForm2.FeatureItem22.Enabled = False
                MainForm2.MenuItem34.Enabled = False
                MainForm2.FeatureItem23.Enabled = False
                MainForm2.FeatureItem24.Enabled = False
                MainForm2.FeatureItem25.Enabled = False
                MainForm2.FeatureItem26.Enabled = False
                MainForm2.FeatureItem27.Enabled = False
                MainForm2.FeatureItem28.Enabled = False
                ' LicenseKey is reread here from ErrorLogger.GetKey and converted with CStr. The
                ' test just below compares it with ErrorLogger.KeyNone, and so does the guard at
                ' the start of the second branch.
                MainForm2.LicenseKey = CStr(ErrorLogger.GetKey())
                ' The status line joins decoded separators with key, profile, holder, expiry date,
                ' version text and note, in that order. The same layout is rebuilt twice in the
                ' second branch, so a change to the field order here must be matched there.
                MainForm2.StatusText = StringDecoder.Decode(-413647235) & MainForm2.LicenseKey & StringDecoder.Decode(-413647262) & MainForm2.SelectedProfile & StringDecoder.Decode(-413648481) & MainForm2.LicenseHolder & StringDecoder.Decode(-413648457) & MainForm2.ExpiryDate & StringDecoder.Decode(-413648478) & MainForm2.VersionText & StringDecoder.Decode(-413561447) & MainForm2.LicenseNote
                MainForm2.StatusLabel.Text = MainForm2.StatusText
                ' Exits only when both conditions hold: the form is starting up and the key equals
                ' KeyNone. The same decoded text is logged and then shown, and the modal box
                ' blocks until dismissed, so the exit happens only after the user closes it.
                If MainForm2.IsStartup And MainForm2.LicenseKey = ErrorLogger.KeyNone Then
                    WriteLogEntry(StringDecoder.Decode(-413648423))
                    MessageBox.Show(StringDecoder.Decode(-413648423))
                    Application.Exit()
                End If

            ' Second branch: when data is loaded and a key is present, it reads and applies the
            ' license fields, then sets the commands from SelectedProfile. The control updates
            ' after the Try run whether the read succeeded, was skipped or threw. They are skipped
            ' only when the early Return below leaves the method.
            Case StringDecoder.Decode(-413544784)
                Try
                    ' If DataLoaded is False or the key equals KeyNone, the whole read is skipped.
                    ' The control updates below then use whatever SelectedProfile held before.
                    If MainForm2.DataLoaded And MainForm2.LicenseKey <> ErrorLogger.KeyNone Then
                        Dim licenseData As String = CStr(ErrorLogger.ReadLicense())
                        ' Return exits the whole Sub, not just the Try. The menu updates after End
                        ' Try therefore do not run, and every control keeps its previous state.
                        If licenseData = ErrorLogger.ResultError Then
                            Return
                        End If
                        ' Expected shape: the part after the first MainSeparator holds type,
                        ' expiry, holder and note, split by FieldSeparator. With separators
                        ' written as M and F, "xMtFeFhFn" gives type t, expiry e, holder h and
                        ' note n. Too few parts raises IndexOutOfRangeException, which lands in
                        ' the Catch below.
                        Dim details As String = Split(licenseData, Constants.MainSeparator)(1)
                        Dim licenseType As String = Split(details, Constants.FieldSeparator)(0)
                        ' The expiry kept for display goes through ParseDateOnly and CStr. The raw
                        ' field is parsed again later with ParseDate for the day arithmetic.
                        Dim expiry As String = CStr(ParseDateOnly(Split(details, Constants.FieldSeparator)(1)))
                        Dim holder As String = Split(details, Constants.FieldSeparator)(2)
                        Dim note As String = Split(details, Constants.FieldSeparator)(3)
                        ' SelectedProfile is assigned before any later step can throw. Once this
                        ' line runs, it decides the command branch after End Try even if the
                        ' remaining parsing fails.
                        MainForm2.SelectedProfile = licenseType
                        ' This refresh shows the new profile but still shows the holder, expiry
                        ' and note from the previous call, because those three are assigned only
                        ' in the active-type path further down. The string placed before
                        ' ExpiryDate comes from a different decoded value than in the other two
                        ' builds.
                        MainForm2.StatusText = StringDecoder.Decode(-413647235) & MainForm2.LicenseKey & StringDecoder.Decode(-413647262) & MainForm2.SelectedProfile & StringDecoder.Decode(-413648481) & MainForm2.LicenseHolder & StringDecoder.Decode(-413648589) & MainForm2.ExpiryDate & StringDecoder.Decode(-413648478) & MainForm2.VersionText & StringDecoder.Decode(-413561447) & MainForm2.LicenseNote
                        MainForm2.StatusLabel.Text = MainForm2.StatusText
                        ' Only a profile equal to TypeActive goes on to the expiry warnings, the
                        ' status check and the update of holder, expiry and note. Any other type
                        ' only gets the messages in the Else part.
                        If licenseType = ErrorLogger.TypeActive Then
                            Dim expiryText As String = Split(details, Constants.FieldSeparator)(1)
                            ' daysLeft is the DateDiff day count from now to the parsed expiry,
                            ' plus one. For example, a DateDiff result of 0 gives daysLeft 1,
                            ' which selects the dedicated message below. A date already in the
                            ' past gives zero or less. If CDate cannot convert the parsed value,
                            ' the exception goes to the Catch.
                            Dim daysLeft As Integer = CInt(DateDiff(DateInterval.Day, Now, CDate(ParseDate(expiryText))) + 1)
                            ' The outer test against DefaultTimeout decides whether any warning is
                            ' shown. The inner test against RetryCount picks between two wordings,
                            ' and a value of exactly 1 gets its own two-line message. Each MsgBox
                            ' is modal, so the status read below waits until the user dismisses
                            ' it.
                            If daysLeft < DefaultTimeout Then
                                If daysLeft < RetryCount Then
                                    If daysLeft = 1 Then
                                        MsgBox(StringDecoder.Decode(-413543052) & Environment.NewLine & Environment.NewLine & StringDecoder.Decode(-413648593), MsgBoxStyle.MsgBoxSetForeground)
                                    Else
                                        ' The day count is inserted between two decoded fragments.
                                        ' This box and the one in the outer Else share the same
                                        ' closing fragment but use different opening text.
                                        MsgBox(StringDecoder.Decode(-413648743) & daysLeft.ToString() & StringDecoder.Decode(-413648678), MsgBoxStyle.MsgBoxSetForeground)
                                    End If
                                Else
                                    MsgBox(StringDecoder.Decode(-413648696) & daysLeft.ToString() & StringDecoder.Decode(-413648678), MsgBoxStyle.MsgBoxSetForeground)
                                End If
                            End If
                            ' The licenseData and details variables are reused for the status
                            ' read. The element after the first MainSeparator is taken as the
                            ' status value, and too few parts throw into the Catch as before.
                            licenseData = CStr(ErrorLogger.ReadStatus())
                            details = Split(licenseData, Constants.MainSeparator)(1)
                            ' Any status other than StatusValid calls ApplyUpdate with Nothing for
                            ' both arguments, the usual event-handler signature.
                            If details <> ErrorLogger.StatusValid Then
                                MainForm2.ApplyUpdate(Nothing, Nothing)
                            End If
                            ' A status equal to StatusRevoked requests application exit.
                            ' Application.Exit returns to the caller, so the assignments and
                            ' status refresh below still run in this call.
                            If details = ErrorLogger.StatusRevoked Then
                                Application.Exit()
                            End If
                            ' Holder, expiry and note are updated only on this active-type path.
                            ' For other types, the status line keeps the values from an earlier
                            ' successful call.
                            MainForm2.LicenseHolder = holder
                            MainForm2.ExpiryDate = expiry
                            MainForm2.LicenseNote = note
                            ' A note equal to this decoded value is shown as blank. The test below
                            ' runs afterwards against the possibly blanked note.
                            If MainForm2.LicenseNote = StringDecoder.Decode(-413648842) Then
                                MainForm2.LicenseNote = String.Empty
                            End If
                            ' A note matching this decoded value turns on SpecialMode and replaces
                            ' the displayed note with another decoded text. It also writes a log
                            ' entry and colors the status bar LimeGreen. Nothing in this method
                            ' turns SpecialMode back off or resets the color.
                            If MainForm2.LicenseNote = StringDecoder.Decode(-413648860) Then
                                MainForm2.SpecialMode = True
                                MainForm2.LicenseNote = StringDecoder.Decode(-413648856)
                                WriteLogEntry(StringDecoder.Decode(-413648817))
                                MainForm2.StatusBar.BackColor = Color.LimeGreen
                            End If
                            ' This final rebuild shows the newly assigned holder, expiry and note,
                            ' so this third build of the status line is the one left on the label.
                            MainForm2.StatusText = StringDecoder.Decode(-413647235) & MainForm2.LicenseKey & StringDecoder.Decode(-413647262) & MainForm2.SelectedProfile & StringDecoder.Decode(-413648481) & MainForm2.LicenseHolder & StringDecoder.Decode(-413648457) & MainForm2.ExpiryDate & StringDecoder.Decode(-413648478) & MainForm2.VersionText & StringDecoder.Decode(-413561447) & MainForm2.LicenseNote
                            MainForm2.StatusLabel.Text = MainForm2.StatusText
                        Else
                            ' Non-active types get a titled message only when they equal
                            ' TypeAlternate or TypeLimited. Any other value shows nothing here
                            ' apart from the startup message below.
                            If licenseType = ErrorLogger.TypeAlternate Then
                                MsgBox(StringDecoder.Decode(-413647974), MsgBoxStyle.MsgBoxSetForeground, StringDecoder.Decode(-413647911))
                            ElseIf licenseType = ErrorLogger.TypeLimited Then
                                MsgBox(StringDecoder.Decode(-413647884) & Environment.NewLine & StringDecoder.Decode(-413648112), MsgBoxStyle.MsgBoxSetForeground, StringDecoder.Decode(-413648040))
                            End If
                            If MainForm2.IsStartup Then
                                MessageBox.Show(StringDecoder.Decode(-413648003), StringDecoder.Decode(-413654082))
                            End If
                        End If
                    End If
                Catch ex As Exception
                    ' Any exception in the Try is caught here, including bad split indexes, date
                    ' conversion failures and errors thrown by the ErrorLogger reads. It is logged
                    ' locally and passed to ErrorLogger.WriteError with True. Execution then
                    ' continues with the control updates below.
                    Dim errorMessage As String = StringDecoder.Decode(-413648236)
                    WriteLogEntry(errorMessage)
                    ErrorLogger.WriteError(errorMessage, True)
                End Try
                ' newMenuItem is always disabled in this branch. SelectedProfile alone decides
                ' whether the primary editing commands are on.
                MainForm2.newMenuItem.Enabled = False
                If MainForm2.SelectedProfile = ErrorLogger.TypeActive Then
                    MainForm2.saveMenuItem.Enabled = True
                    MainForm2.Button02.Enabled = True
                    MainForm2.Button03.Enabled = True
                    MainForm2.FeatureItem01.Enabled = True
                    MainForm2.MenuItem13.Enabled = True
                    MainForm2.MenuItem15.Enabled = True
                    MainForm2.FeatureItem29.Enabled = True
                    MainForm2.FeatureItem02.Enabled = True
                Else
                    MainForm2.saveMenuItem.Enabled = False
                    MainForm2.Button02.Enabled = False
                    MainForm2.Button03.Enabled = False
                    MainForm2.FeatureItem01.Enabled = False
                    MainForm2.MenuItem13.Enabled = False
                    MainForm2.MenuItem15.Enabled = False
                    MainForm2.FeatureItem29.Enabled = False
                    MainForm2.FeatureItem02.Enabled = False
                    MainForm2.FeatureItem30.Enabled = False
                    MainForm2.FeatureItem31.Enabled = False
                    MainForm2.FeatureItem32.Enabled = False
                    MainForm2.FeatureItem33.Enabled = False
                    MainForm2.FeatureItem34.Enabled = False
                    MainForm2.FeatureItem35.Enabled = False
                End If
                ' The remaining controls get the same fixed pattern as the first branch: disabled,
                ' except FeatureItem04. None of these depends on what was read above.
                MainForm2.MenuItem16.Enabled = False
                MainForm2.MenuItem12.Enabled = False
                MainForm2.MenuItem10.Enabled = False
                MainForm2.FeatureItem03.Enabled = False
                MainForm2.FeatureItem04.Enabled = True
                MainForm2.MenuItem23.Enabled = False
                MainForm2.MenuItem24.Enabled = False
                MainForm2.FeatureItem05.Enabled = False
                MainForm2.FeatureItem06.Enabled = False
                MainForm2.FeatureItem07.Enabled = False
                MainForm2.FeatureItem08.Enabled = False
                MainForm2.FeatureItem09.Enabled = False
                MainForm2.FeatureItem10.Enabled = False
                MainForm2.MenuItem27.Enabled = False
                MainForm2.MenuItem28.Enabled = False
                MainForm2.FeatureItem11.Enabled = False
                MainForm2.MenuItem29.Enabled = False
                MainForm2.MenuItem30.Enabled = False
                MainForm2.FeatureItem12.Enabled = False
                MainForm2.FeatureItem13.Enabled = False
                MainForm2.FeatureItem14.Enabled = False
                MainForm2.FeatureItem15.Enabled = False
                MainForm2.MenuItem31.Enabled = False
                MainForm2.FeatureItem16.Enabled = False
                MainForm2.FeatureItem17.Enabled = False
                MainForm2.MenuItem32.Enabled = False
                MainForm2.MenuItem42.Enabled = False
                MainForm2.FeatureItem18.Enabled = False
                MainForm2.FeatureItem19.Enabled = False
                MainForm2.FeatureItem20.Enabled = False
                MainForm2.FeatureItem21.Enabled = False
                MainForm2.FeatureItem22.Enabled = False
                MainForm2.FeatureItem23.Enabled = False
                MainForm2.MenuItem34.Enabled = False
                MainForm2.FeatureItem24.Enabled = False
                MainForm2.FeatureItem25.Enabled = False
                MainForm2.FeatureItem26.Enabled = False
                MainForm2.FeatureItem27.Enabled = False
                MainForm2.FeatureItem28.Enabled = False

            ' Third branch: the primary commands follow DataLoaded. FeatureItem22, FeatureItem23,
            ' FeatureItem26 and FeatureItem30 to FeatureItem34 are enabled, and the other listed
            ' commands are disabled. FeatureItem35, Button04 and GridEditorForm are left as they
            ' were.
            Case StringDecoder.Decode(-413568089)
                MainForm2.newMenuItem.Enabled = False
                ' If DataLoaded is True, save, the two buttons and the core feature items are
                ' enabled. If it is False, the same eight controls are disabled.
                If MainForm2.DataLoaded Then
                    MainForm2.saveMenuItem.Enabled = True
                    MainForm2.Button02.Enabled = True
                    MainForm2.Button03.Enabled = True
                    MainForm2.FeatureItem01.Enabled = True
                    MainForm2.MenuItem13.Enabled = True
                    MainForm2.MenuItem15.Enabled = True
                    MainForm2.FeatureItem29.Enabled = True
                    MainForm2.FeatureItem02.Enabled = True
                Else
                    MainForm2.saveMenuItem.Enabled = False
                    MainForm2.Button02.Enabled = False
                    MainForm2.Button03.Enabled = False
                    MainForm2.FeatureItem01.Enabled = False
                    MainForm2.MenuItem13.Enabled = False
                    MainForm2.MenuItem15.Enabled = False
                    MainForm2.FeatureItem29.Enabled = False
                    MainForm2.FeatureItem02.Enabled = False
                End If
                MainForm2.MenuItem16.Enabled = False
                MainForm2.MenuItem12.Enabled = False
                MainForm2.MenuItem10.Enabled = False
                MainForm2.FeatureItem03.Enabled = False
                MainForm2.FeatureItem04.Enabled = True
                MainForm2.MenuItem23.Enabled = False
                MainForm2.MenuItem24.Enabled = False
                MainForm2.FeatureItem05.Enabled = False
                MainForm2.FeatureItem06.Enabled = False
                MainForm2.FeatureItem07.Enabled = False
                MainForm2.FeatureItem08.Enabled = False
                MainForm2.FeatureItem09.Enabled = False
                MainForm2.FeatureItem10.Enabled = False
                MainForm2.MenuItem27.Enabled = False
                MainForm2.MenuItem28.Enabled = False
                MainForm2.FeatureItem11.Enabled = False
                MainForm2.MenuItem29.Enabled = False
                MainForm2.MenuItem30.Enabled = False
                MainForm2.FeatureItem12.Enabled = False
                MainForm2.FeatureItem13.Enabled = False
                MainForm2.FeatureItem14.Enabled = False
                MainForm2.FeatureItem15.Enabled = False
                MainForm2.MenuItem31.Enabled = False
                MainForm2.FeatureItem16.Enabled = False
                MainForm2.FeatureItem17.Enabled = False
                MainForm2.MenuItem32.Enabled = False
                MainForm2.MenuItem42.Enabled = False
                MainForm2.FeatureItem18.Enabled = False
                MainForm2.FeatureItem19.Enabled = False
                MainForm2.FeatureItem20.Enabled = False
                MainForm2.FeatureItem21.Enabled = False
                MainForm2.FeatureItem22.Enabled = True
                MainForm2.MenuItem34.Enabled = False
                MainForm2.FeatureItem23.Enabled = True
                MainForm2.FeatureItem24.Enabled = False
                MainForm2.FeatureItem25.Enabled = False
                MainForm2.FeatureItem26.Enabled = True
                MainForm2.FeatureItem27.Enabled = False
                MainForm2.FeatureItem28.Enabled = False
                MainForm2.FeatureItem30.Enabled = True
                MainForm2.FeatureItem31.Enabled = True
                MainForm2.FeatureItem32.Enabled = True
                MainForm2.FeatureItem33.Enabled = True
                MainForm2.FeatureItem34.Enabled = True

            ' Fourth branch: enables save, the editing commands and GridEditorForm.EditorItem01,
            ' while the filter-related commands MenuItem27 to MenuItem30 and FeatureItem07 to
            ' FeatureItem11 stay off. Button04 is not set here, so it keeps its previous value.
            Case StringDecoder.Decode(-413568285)
                MainForm2.saveMenuItem.Enabled = True
                MainForm2.newMenuItem.Enabled = False
                GridEditorForm.EditorItem01.Enabled = True
                MainForm2.Button02.Enabled = True
                MainForm2.Button03.Enabled = True
                MainForm2.FeatureItem01.Enabled = True
                MainForm2.MenuItem13.Enabled = True
                MainForm2.MenuItem15.Enabled = True
                MainForm2.FeatureItem29.Enabled = True
                MainForm2.MenuItem16.Enabled = True
                MainForm2.MenuItem12.Enabled = True
                MainForm2.MenuItem10.Enabled = False
                MainForm2.FeatureItem03.Enabled = False
                MainForm2.FeatureItem04.Enabled = True
                MainForm2.MenuItem23.Enabled = True
                MainForm2.MenuItem24.Enabled = True
                MainForm2.FeatureItem05.Enabled = False
                MainForm2.FeatureItem06.Enabled = True
                MainForm2.FeatureItem07.Enabled = False
                MainForm2.FeatureItem08.Enabled = False
                MainForm2.FeatureItem09.Enabled = False
                MainForm2.FeatureItem10.Enabled = False
                MainForm2.MenuItem27.Enabled = False
                MainForm2.MenuItem28.Enabled = False
                MainForm2.FeatureItem11.Enabled = False
                MainForm2.MenuItem29.Enabled = False
                MainForm2.MenuItem30.Enabled = False
                MainForm2.FeatureItem12.Enabled = False
                MainForm2.FeatureItem13.Enabled = False
                MainForm2.FeatureItem14.Enabled = False
                MainForm2.FeatureItem15.Enabled = False
                MainForm2.MenuItem31.Enabled = True
                MainForm2.FeatureItem16.Enabled = True
                MainForm2.FeatureItem17.Enabled = True
                MainForm2.MenuItem32.Enabled = True
                MainForm2.MenuItem42.Enabled = False
                MainForm2.FeatureItem18.Enabled = False
                MainForm2.FeatureItem19.Enabled = False
                MainForm2.FeatureItem20.Enabled = False
                MainForm2.FeatureItem21.Enabled = False
                MainForm2.FeatureItem22.Enabled = True
                MainForm2.MenuItem34.Enabled = True
                MainForm2.FeatureItem23.Enabled = True
                MainForm2.FeatureItem24.Enabled = True
                MainForm2.FeatureItem25.Enabled = True
                MainForm2.FeatureItem26.Enabled = True
                MainForm2.FeatureItem02.Enabled = True
                MainForm2.FeatureItem27.Enabled = False
                MainForm2.FeatureItem28.Enabled = False
                MainForm2.FeatureItem30.Enabled = True
                MainForm2.FeatureItem31.Enabled = True
                MainForm2.FeatureItem32.Enabled = True
                MainForm2.FeatureItem33.Enabled = True
                MainForm2.FeatureItem34.Enabled = True
                ' EditorItem02 is disabled, EditorItem03 is hidden and EditorItem04 is shown, the
                ' reverse of what the fifth branch does.
                GridEditorForm.EditorItem02.Enabled = False
                GridEditorForm.EditorItem03.Visible = False
                GridEditorForm.EditorItem04.Visible = True

            ' Fifth branch: enables the most commands of any branch, including newMenuItem and
            ' Button04. Several groups then depend on the filter, pending-change, save and
            ' auto-save flags and on row counts in GridEditorForm.
            Case StringDecoder.Decode(-413568259)
                MainForm2.saveMenuItem.Enabled = True
                MainForm2.newMenuItem.Enabled = True
                GridEditorForm.EditorItem01.Enabled = True
                MainForm2.Button02.Enabled = True
                MainForm2.Button03.Enabled = True
                MainForm2.FeatureItem01.Enabled = True
                MainForm2.MenuItem13.Enabled = True
                MainForm2.MenuItem15.Enabled = True
                MainForm2.FeatureItem29.Enabled = True
                MainForm2.MenuItem16.Enabled = True
                MainForm2.Button04.Enabled = True
                MainForm2.MenuItem12.Enabled = True
                MainForm2.MenuItem10.Enabled = True
                MainForm2.FeatureItem03.Enabled = True
                MainForm2.FeatureItem04.Enabled = True
                MainForm2.MenuItem23.Enabled = True
                MainForm2.MenuItem24.Enabled = True
                MainForm2.FeatureItem05.Enabled = True
                MainForm2.FeatureItem06.Enabled = True
                MainForm2.FeatureItem27.Enabled = False
                MainForm2.FeatureItem10.Enabled = True
                MainForm2.MenuItem27.Enabled = True
                ' MenuItem28 is enabled here unconditionally, but the pending-changes test below
                ' can turn it off again. This assignment must therefore stay before that test.
                MainForm2.MenuItem28.Enabled = True
                MainForm2.FeatureItem11.Enabled = False
                ' With a filter active, the six editor fields become read-only and FeatureItem07
                ' is enabled. Without a filter, the fields become editable, MenuItem29, MenuItem30
                ' and FeatureItem07 to FeatureItem09 are disabled, and MenuItem24 is enabled.
                If GridEditorForm.IsFilterActive Then
                    ' With pending changes, MenuItem28, MenuItem29 and MenuItem30 are disabled and
                    ' MenuItem24 is enabled. Without them, MenuItem29 and MenuItem30 are enabled
                    ' and MenuItem24 is disabled, while MenuItem28 keeps the True set above.
                    If GridEditorForm.HasPendingChanges Then
                        MainForm2.MenuItem28.Enabled = False
                        MainForm2.MenuItem29.Enabled = False
                        MainForm2.MenuItem30.Enabled = False
                        MainForm2.MenuItem24.Enabled = True
                    Else
                        MainForm2.MenuItem29.Enabled = True
                        MainForm2.MenuItem30.Enabled = True
                        MainForm2.MenuItem24.Enabled = False
                    End If
                    MainForm2.FeatureItem07.Enabled = True
                    ' FeatureItem08 and FeatureItem09 follow the ChangeTable row count. For
                    ' example, 0 rows disables both and 3 rows enables both.
                    If GridEditorForm.ChangeTable.Rows.Count = 0 Then
                        MainForm2.FeatureItem08.Enabled = False
                        MainForm2.FeatureItem09.Enabled = False
                    Else
                        MainForm2.FeatureItem08.Enabled = True
                        MainForm2.FeatureItem09.Enabled = True
                    End If
                    GridEditorForm.EditorField01.ReadOnly = True
                    GridEditorForm.EditorField02.ReadOnly = True
                    GridEditorForm.EditorField03.ReadOnly = True
                    GridEditorForm.EditorField04.ReadOnly = True
                    GridEditorForm.EditorField05.ReadOnly = True
                    GridEditorForm.EditorField06.ReadOnly = True
                Else
                    MainForm2.MenuItem24.Enabled = True
                    MainForm2.MenuItem29.Enabled = False
                    MainForm2.MenuItem30.Enabled = False
                    MainForm2.FeatureItem07.Enabled = False
                    MainForm2.FeatureItem08.Enabled = False
                    MainForm2.FeatureItem09.Enabled = False
                    GridEditorForm.EditorField01.ReadOnly = False
                    GridEditorForm.EditorField02.ReadOnly = False
                    GridEditorForm.EditorField03.ReadOnly = False
                    GridEditorForm.EditorField04.ReadOnly = False
                    GridEditorForm.EditorField05.ReadOnly = False
                    GridEditorForm.EditorField06.ReadOnly = False
                End If
                MainForm2.FeatureItem12.Enabled = True
                ' FeatureItem13 to FeatureItem15 are enabled only while
                ' GridEditorForm.IsSaveEnabled is True.
                If GridEditorForm.IsSaveEnabled Then
                    MainForm2.FeatureItem13.Enabled = True
                    MainForm2.FeatureItem14.Enabled = True
                    MainForm2.FeatureItem15.Enabled = True
                Else
                    MainForm2.FeatureItem13.Enabled = False
                    MainForm2.FeatureItem14.Enabled = False
                    MainForm2.FeatureItem15.Enabled = False
                End If
                MainForm2.MenuItem31.Enabled = True
                MainForm2.FeatureItem16.Enabled = True
                MainForm2.FeatureItem17.Enabled = True
                MainForm2.MenuItem32.Enabled = True
                MainForm2.MenuItem42.Enabled = True
                MainForm2.FeatureItem18.Enabled = True
                MainForm2.FeatureItem19.Enabled = True
                MainForm2.FeatureItem20.Enabled = True
                MainForm2.FeatureItem21.Enabled = True
                MainForm2.FeatureItem22.Enabled = True
                MainForm2.FeatureItem23.Enabled = True
                MainForm2.MenuItem34.Enabled = True
                MainForm2.FeatureItem24.Enabled = True
                MainForm2.FeatureItem25.Enabled = True
                MainForm2.FeatureItem26.Enabled = True
                MainForm2.FeatureItem02.Enabled = True
                ' FeatureItem28 mirrors AutoSaveEnabled. This is the only branch where
                ' FeatureItem28 can end up enabled.
                If MainForm2.AutoSaveEnabled Then
                    MainForm2.FeatureItem28.Enabled = True
                Else
                    MainForm2.FeatureItem28.Enabled = False
                End If
                MainForm2.FeatureItem30.Enabled = True
                MainForm2.FeatureItem31.Enabled = True
                MainForm2.FeatureItem32.Enabled = True
                MainForm2.FeatureItem33.Enabled = True
                MainForm2.FeatureItem34.Enabled = True
                GridEditorForm.EditorItem02.Enabled = True
                ' EditorItem03 is made visible only when GetItemCount returns 0. For any other
                ' count, its visibility is not changed here and keeps its earlier value, for
                ' example hidden after the fourth branch.
                If GetItemCount() = 0 Then
                    GridEditorForm.EditorItem03.Visible = True
                End If
                GridEditorForm.EditorItem04.Visible = False

            ' Sixth branch: keeps EditorItem01 enabled and disables most commands. It is the only
            ' branch that enables FeatureItem27 and FeatureItem11. saveMenuItem and the
            ' GridEditorForm fields and visibility items are not set, so they keep their previous
            ' values.
            Case StringDecoder.Decode(-413545882)
                MainForm2.newMenuItem.Enabled = False
                GridEditorForm.EditorItem01.Enabled = True
                MainForm2.Button02.Enabled = False
                MainForm2.Button03.Enabled = False
                MainForm2.FeatureItem01.Enabled = False
                MainForm2.MenuItem13.Enabled = False
                MainForm2.MenuItem15.Enabled = False
                MainForm2.FeatureItem29.Enabled = False
                MainForm2.MenuItem16.Enabled = False
                MainForm2.Button04.Enabled = False
                MainForm2.MenuItem12.Enabled = False
                MainForm2.MenuItem10.Enabled = False
                MainForm2.FeatureItem03.Enabled = False
                MainForm2.FeatureItem04.Enabled = True
                MainForm2.MenuItem23.Enabled = False
                MainForm2.MenuItem24.Enabled = False
                MainForm2.FeatureItem05.Enabled = False
                MainForm2.FeatureItem06.Enabled = False
                MainForm2.FeatureItem07.Enabled = False
                MainForm2.FeatureItem08.Enabled = False
                MainForm2.FeatureItem09.Enabled = False
                MainForm2.FeatureItem10.Enabled = False
                MainForm2.MenuItem27.Enabled = False
                MainForm2.FeatureItem27.Enabled = True
                MainForm2.MenuItem28.Enabled = False
                MainForm2.FeatureItem11.Enabled = True
                ' MenuItem29 and MenuItem30 are disabled only when MainTable has rows. With 0 rows
                ' they keep whatever state they had before.
                If GridEditorForm.MainTable.Rows.Count > 0 Then
                    MainForm2.MenuItem29.Enabled = False
                    MainForm2.MenuItem30.Enabled = False
                End If
                MainForm2.FeatureItem12.Enabled = False
                ' Both outcomes of this test disable FeatureItem13 to FeatureItem15, so the result
                ' does not depend on IsSaveEnabled.
                If GridEditorForm.IsSaveEnabled Then
                    MainForm2.FeatureItem13.Enabled = False
                    MainForm2.FeatureItem14.Enabled = False
                    MainForm2.FeatureItem15.Enabled = False
                Else
                    MainForm2.FeatureItem13.Enabled = False
                    MainForm2.FeatureItem14.Enabled = False
                    MainForm2.FeatureItem15.Enabled = False
                End If
                MainForm2.MenuItem31.Enabled = False
                MainForm2.FeatureItem16.Enabled = False
                MainForm2.FeatureItem17.Enabled = False
                MainForm2.MenuItem32.Enabled = False
                MainForm2.MenuItem42.Enabled = False
                MainForm2.FeatureItem18.Enabled = False
                MainForm2.FeatureItem19.Enabled = False
                MainForm2.FeatureItem20.Enabled = False
                MainForm2.FeatureItem21.Enabled = False
                MainForm2.FeatureItem22.Enabled = False
                MainForm2.MenuItem34.Enabled = False
                MainForm2.FeatureItem23.Enabled = False
                MainForm2.FeatureItem24.Enabled = False
                MainForm2.FeatureItem25.Enabled = False
                MainForm2.FeatureItem26.Enabled = False
                ' FeatureItem02 stays enabled here while the surrounding commands are disabled.
                MainForm2.FeatureItem02.Enabled = True
                If MainForm2.AutoSaveEnabled Then
                    MainForm2.FeatureItem28.Enabled = False
                Else
                    MainForm2.FeatureItem28.Enabled = False
                End If
                MainForm2.FeatureItem30.Enabled = False
                MainForm2.FeatureItem31.Enabled = False
                MainForm2.FeatureItem32.Enabled = False
                MainForm2.FeatureItem33.Enabled = False
                MainForm2.FeatureItem34.Enabled = False

            ' Seventh branch: disables EditorItem01 and most commands. It leaves MenuItem24,
            ' FeatureItem05, FeatureItem10, MenuItem42, FeatureItem04 and FeatureItem02 enabled.
            ' saveMenuItem and EditorItem02 to EditorItem04 are not set here.
            Case StringDecoder.Decode(-413563526)
                MainForm2.newMenuItem.Enabled = False
                GridEditorForm.EditorItem01.Enabled = False
                MainForm2.Button02.Enabled = False
                MainForm2.Button03.Enabled = False
                MainForm2.FeatureItem01.Enabled = False
                MainForm2.MenuItem13.Enabled = False
                MainForm2.MenuItem15.Enabled = False
                MainForm2.FeatureItem29.Enabled = False
                MainForm2.MenuItem16.Enabled = False
                MainForm2.Button04.Enabled = False
                MainForm2.MenuItem12.Enabled = False
                MainForm2.MenuItem10.Enabled = False
                MainForm2.FeatureItem03.Enabled = False
                MainForm2.FeatureItem04.Enabled = True
                MainForm2.MenuItem23.Enabled = False
                MainForm2.MenuItem24.Enabled = True
                MainForm2.FeatureItem05.Enabled = True
                MainForm2.FeatureItem06.Enabled = False
                MainForm2.FeatureItem07.Enabled = False
                MainForm2.FeatureItem08.Enabled = False
                MainForm2.FeatureItem09.Enabled = False
                MainForm2.FeatureItem10.Enabled = True
                MainForm2.MenuItem27.Enabled = False
                MainForm2.FeatureItem27.Enabled = False
                MainForm2.MenuItem28.Enabled = False
                MainForm2.FeatureItem11.Enabled = False
                MainForm2.MenuItem29.Enabled = False
                MainForm2.MenuItem30.Enabled = False
                MainForm2.FeatureItem12.Enabled = False
                ' As in the sixth branch, FeatureItem13 to FeatureItem15 end up disabled whichever
                ' way this test goes.
                If GridEditorForm.IsSaveEnabled Then
                    MainForm2.FeatureItem13.Enabled = False
                    MainForm2.FeatureItem14.Enabled = False
                    MainForm2.FeatureItem15.Enabled = False
                Else
                    MainForm2.FeatureItem13.Enabled = False
                    MainForm2.FeatureItem14.Enabled = False
                    MainForm2.FeatureItem15.Enabled = False
                End If
                MainForm2.MenuItem31.Enabled = False
                MainForm2.FeatureItem16.Enabled = False
                MainForm2.FeatureItem17.Enabled = False
                MainForm2.MenuItem32.Enabled = False
                MainForm2.MenuItem42.Enabled = True
                MainForm2.FeatureItem18.Enabled = False
                MainForm2.FeatureItem19.Enabled = False
                MainForm2.FeatureItem20.Enabled = False
                MainForm2.FeatureItem21.Enabled = False
                MainForm2.FeatureItem22.Enabled = False
                MainForm2.FeatureItem23.Enabled = False
                MainForm2.MenuItem34.Enabled = False
                MainForm2.FeatureItem24.Enabled = False
                MainForm2.FeatureItem25.Enabled = False
                MainForm2.FeatureItem26.Enabled = False
                MainForm2.FeatureItem02.Enabled = True
                ' FeatureItem28 is disabled for both values of AutoSaveEnabled in this branch.
                If MainForm2.AutoSaveEnabled Then
                    MainForm2.FeatureItem28.Enabled = False
                Else
                    MainForm2.FeatureItem28.Enabled = False
                End If
                MainForm2.FeatureItem30.Enabled = False
                MainForm2.FeatureItem31.Enabled = False
                MainForm2.FeatureItem32.Enabled = False
                MainForm2.FeatureItem33.Enabled = False
                MainForm2.FeatureItem34.Enabled = False
                ' The six editor fields are made editable unconditionally. Unlike the fifth
                ' branch, this does not check whether a filter is active.
                GridEditorForm.EditorField01.ReadOnly = False
                GridEditorForm.EditorField02.ReadOnly = False
                GridEditorForm.EditorField03.ReadOnly = False
                GridEditorForm.EditorField04.ReadOnly = False
                GridEditorForm.EditorField05.ReadOnly = False
                GridEditorForm.EditorField06.ReadOnly = False
        End Select
    End Sub
#End Region
End Module
