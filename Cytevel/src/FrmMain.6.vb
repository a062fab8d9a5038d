' Builds the numbered "next up" singer lists that this form and Form3 show together, and keeps
' them in step when rows are added to or removed from the SingerList rotation grid. UpdateSingers
' reads column 0 (singer) and column 1 (track text) of SingerList. Those are the same columns
' AddToRotation2_Click fills from the selected SearchList row when it appends a singer. Both
' windows' label sets are cleared first and then refilled slot by slot. Row removal only raises
' the DoUpdateSingers flag and updates menu and button state, and the load-next-singer button
' hands straight off to LoadNextSinger.
Option Compare Text
Imports System.Data.OleDb
Imports System.String
Imports System.Security.Cryptography
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Math
Imports System.Net.WebUtility
Imports System.Web
Imports ID3Lib
Imports System.Web.Mail
Imports System.Net.Mail
Imports System.Collections.Generic
Imports Ionic.Utils.Zip

Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form
#Disable Warning BC42105 ' Functions without Return types always return Nothing
#Disable Warning BC42105 ' Functions without Return types always return Nothing
#Disable Warning BC42202 ' Not all paths return a value. Are you missing a Return statement?
#Disable Warning BC42202 ' Not all paths return a value. Are you missing a Return statement?
#Disable Warning BC42202 ' Not all paths return a value. Are you missing a Return statement?
#Disable Warning BC42202 ' Not all paths return a value. Are you missing a Return statement?
#Disable Warning BC42202 ' Not all paths return a value. Are you missing a Return statement?
#Disable Warning BC42202 ' Not all paths return a value. Are you missing a Return statement?

    ''' <summary>
    ''' Rebuilds up to five "next up" slots on both forms from the rows of SingerList, in grid
    ''' order. Slot n uses _lblSinger_No_n on this form and on Form3, plus Form3's lbl(n+1) marker.
    ''' Each row either fills the current slot and moves on to the next one, or is passed over. A
    ''' row is passed over when it is filtered out, when its slot is not allowed by MaxSingers, or
    ''' when filling it throws before FoundNext is set. Filtered rows therefore do not leave gaps in
    ''' the numbering.
    ''' </summary>
    Public Sub UpdateSingers()
        ' DoingUpdateSingers stays True through the two Application.DoEvents calls below. Any
        ' event handler that runs during those message pumps therefore sees the flag set.
        DoingUpdateSingers = True
        Dim col2 As Integer
        Dim col As Integer
        Dim FoundNext As Boolean = True
        ' A MaxSingers of 0 is written back into the shared config as 6, so the default persists
        ' beyond this call.
        If ModData.Config.MaxSingers = 0 Then ModData.Config.MaxSingers = 6
        ' Slot k is only filled when MaxSingerDisplay > k. For example, MaxSingers 6 gives 5, so
        ' slots 0 to 4 are allowed. MaxSingers 3 gives 2, so only "1." and "2." appear. MaxSingers
        ' 1 gives 0, so no slot is filled and lblNextUp stays hidden.
        Dim MaxSingerDisplay As Integer = ModData.Config.MaxSingers - 1

        ' Every slot label and marker on both forms is hidden before refilling. This way a slot
        ' that finds no row this pass does not keep showing a singer from the previous pass.
        Form3._lblSinger_No_0.Visible = False
        Form3.lbl1.Visible = False
        _lblSinger_No_0.Visible = False

        Form3._lblSinger_No_1.Visible = False
        Form3.lbl2.Visible = False
        _lblSinger_No_1.Visible = False

        Form3._lblSinger_No_2.Visible = False
        Form3.lbl3.Visible = False
        _lblSinger_No_2.Visible = False

        Form3._lblSinger_No_3.Visible = False
        Form3.lbl4.Visible = False
        _lblSinger_No_3.Visible = False

        Form3._lblSinger_No_4.Visible = False
        Form3.lbl5.Visible = False
        _lblSinger_No_4.Visible = False


        Form3.lblNextUp.Visible = False
        lblNextUp.Visible = False


        ' Texts are cleared as well as hidden, so a slot that stays empty holds no stale name even
        ' if it is made visible by other code.
        Form3._lblSinger_No_0.Text = ""
        _lblSinger_No_0.Text = ""

        Form3._lblSinger_No_1.Text = ""
        _lblSinger_No_1.Text = ""

        Form3._lblSinger_No_2.Text = ""
        _lblSinger_No_2.Text = ""

        Form3._lblSinger_No_3.Text = ""
        _lblSinger_No_3.Text = ""

        Form3._lblSinger_No_4.Text = ""
        _lblSinger_No_4.Text = ""

        ' Pumps pending window messages so the cleared, hidden labels repaint before the list is
        ' rebuilt.
        Application.DoEvents()
        Application.DoEvents()

        ' And binds tighter than Or, so this reads as (not CdgVisible And VideoHiden) Or
        ' (CdgVisible And VideoHiden And bPaused). For example, CDG showing, video hidden and not
        ' paused gives False, and every label stays hidden. And/Or do not short-circuit, so
        ' CdgVisible is called twice whatever the first result is.
        If CdgVisible() = False And VideoHiden = True Or CdgVisible() = True And VideoHiden = True And bPaused = True Then
            ' The load-next button is enabled only on this path; when the condition is False its
            ' state is left as it was.
            CmdLoadNextSinger.Enabled = True
            'This SUBROUTINE UPDATES THE NEXT 5 UP IN THE LIST

            col2 = 0
            ' col walks every grid row while col2 counts the slots filled so far. The two only
            ' stay equal until the first row is passed over.
            For col = 0 To SingerList.RowCount - 1
                ' FoundNext is cleared per row. A case that fills nothing leaves it False, so col2
                ' does not advance and the next row is offered to the same slot.
                FoundNext = False

                ' Once col2 reaches 5, no Case matches. The remaining rows are still looped over
                ' but change nothing.
                Select Case col2
                    Case 0
                        ' Any exception here is swallowed. If it happens before FoundNext is set
                        ' (for example a Nothing cell value whose ToString throws), the row is
                        ' skipped and the slot stays open for the next row.
                        Try
                            ' Slot 0 needs MaxSingers of at least 2.
                            If MaxSingerDisplay > 0 Then
                                'For performer mode, we show tracks in both lines to allow big fonts on public screen.
                                If ModData.Config.PerformerMode Then
                                    ' Performer mode shows only the track text, with the three
                                    ' vocal-mix suffixes stripped. Form3 gets a two-space indent
                                    ' and this form gets "1. ". Every "&" is doubled because
                                    ' WinForms labels treat a single "&" as a mnemonic marker. For
                                    ' example, "Simon & Garfunkel" would otherwise show without
                                    ' the ampersand. In performer mode no rotation filter is
                                    ' applied.
                                    Form3._lblSinger_No_0.Text = ("  " & SingerList(1, col).Value.ToString.Replace(" (Multiplexed)", "").Replace(" (No lead vocal)", "").Replace(" (No lead or backing vocal)", "")).Replace("&", "&&")
                                    _lblSinger_No_0.Text = ("1. " & SingerList(1, col).Value.ToString.Replace(" (Multiplexed)", "").Replace(" (No lead vocal)", "").Replace(" (No lead or backing vocal)", "")).Replace("&", "&&")
                                    FoundNext = True

                                Else
                                    ' With ShowTrack, each slot reads "singer:  track". The
                                    ' stripping and ampersand doubling are the same as in
                                    ' performer mode.
                                    If ModData.Config.ShowTrack Then
                                        If ModData.Config.Rotation_ShowQueuedOnly Then
                                            ' Queued-only mode passes over rows whose track cell
                                            ' holds the skip or on-break message. Because of
                                            ' Option Compare Text, this <> test ignores case, so a
                                            ' cell differing from the message only in letter case
                                            ' is also passed over. The String.Replace calls are
                                            ' unaffected by Option Compare Text and stay
                                            ' case-sensitive.
                                            If SingerList(1, col).Value.ToString <> ModData.UI_Messages.SkipSingerMessage And SingerList(1, col).Value.ToString <> ModData.UI_Messages.SingerOnBreakMessage Then
                                                Form3._lblSinger_No_0.Text = (SingerList(0, col).Value.ToString & ":  " & SingerList(1, col).Value.ToString.Replace(" (Multiplexed)", "").Replace(" (No lead vocal)", "").Replace(" (No lead or backing vocal)", "")).Replace("&", "&&")
                                                _lblSinger_No_0.Text = ("1. " & SingerList(0, col).Value.ToString & ":  " & SingerList(1, col).Value.ToString.Replace(" (Multiplexed)", "").Replace(" (No lead vocal)", "").Replace(" (No lead or backing vocal)", "")).Replace("&", "&&")
                                                FoundNext = True
                                            End If
                                        Else
                                            ' Without the queued-only filter, every row fills a
                                            ' slot, including skipped and on-break singers, whose
                                            ' message then appears as the track text.
                                            Form3._lblSinger_No_0.Text = (SingerList(0, col).Value.ToString & ":  " & SingerList(1, col).Value.ToString.Replace(" (Multiplexed)", "").Replace(" (No lead vocal)", "").Replace(" (No lead or backing vocal)", "")).Replace("&", "&&")
                                            _lblSinger_No_0.Text = ("1. " & SingerList(0, col).Value.ToString & ":  " & SingerList(1, col).Value.ToString.Replace(" (Multiplexed)", "").Replace(" (No lead vocal)", "").Replace(" (No lead or backing vocal)", "")).Replace("&", "&&")
                                            FoundNext = True
                                        End If
                                    Else
                                        'not performer mode, and we hide track titles, still check if queued only is enabled
                                        If ModData.Config.Rotation_ShowQueuedOnly Then
                                            'It is not performer mode, so singer name only is set
                                            If SingerList(1, col).Value.ToString <> ModData.UI_Messages.SkipSingerMessage And SingerList(1, col).Value.ToString <> ModData.UI_Messages.SingerOnBreakMessage Then
                                                ' With track titles hidden, only the singer name is
                                                ' shown, but the same skip and on-break filter still
                                                ' decides whether the row takes this slot.
                                                Form3._lblSinger_No_0.Text = (SingerList(0, col).Value.ToString).Replace("&", "&&")
                                                _lblSinger_No_0.Text = ("1. " & SingerList(0, col).Value.ToString).Replace("&", "&&")
                                                FoundNext = True
                                            End If
                                        Else
                                            'It is not performer mode, so singer name only is set
                                            Form3._lblSinger_No_0.Text = (SingerList(0, col).Value.ToString).Replace("&", "&&")
                                            _lblSinger_No_0.Text = ("1. " & SingerList(0, col).Value.ToString).Replace("&", "&&")
                                            FoundNext = True
                                        End If
                                    End If
                                End If
                                ' Labels are shown only when a row actually filled the slot; a
                                ' filtered row leaves this slot hidden for the next row to try.
                                If FoundNext Then
                                    Form3._lblSinger_No_0.Visible = True
                                    Form3.lbl1.Visible = True
                                    'Next up, notify
                                    _lblSinger_No_0.Visible = True
                                End If

                                ' The "next up" headings are shown whenever slot 0 is allowed,
                                ' even if the current row was filtered out. If no row ever passes
                                ' the filter, the headings appear above empty slots.
                                lblNextUp.Visible = True
                                Form3.lblNextUp.Visible = True
                            End If
                        Catch ex As Exception
                        End Try
                    ' Slots 1 to 4 repeat the slot 0 logic with their own labels, number prefix
                    ' and threshold, but only slot 0 controls the "next up" headings.
                    Case 1
                        Try
                            ' Slot 1 ("2.") needs MaxSingers of at least 3.
                            If MaxSingerDisplay > 1 Then
                                If ModData.Config.PerformerMode Then
                                    Form3._lblSinger_No_1.Text = ("  " & SingerList(1, col).Value.ToString.Replace(" (Multiplexed)", "").Replace(" (No lead vocal)", "").Replace(" (No lead or backing vocal)", "")).Replace("&", "&&")
                                    _lblSinger_No_1.Text = ("2. " & SingerList(1, col).Value.ToString.Replace(" (Multiplexed)", "").Replace(" (No lead vocal)", "").Replace(" (No lead or backing vocal)", "")).Replace("&", "&&")
                                    FoundNext = True
                                Else
                                    If ModData.Config.ShowTrack Then
                                        If ModData.Config.Rotation_ShowQueuedOnly Then
                                            If SingerList(1, col).Value.ToString <> ModData.UI_Messages.SkipSingerMessage And SingerList(1, col).Value.ToString <> ModData.UI_Messages.SingerOnBreakMessage Then
                                                Form3._lblSinger_No_1.Text = (SingerList(0, col).Value.ToString & ":  " & SingerList(1, col).Value.ToString.Replace(" (Multiplexed)", "").Replace(" (No lead vocal)", "").Replace(" (No lead or backing vocal)", "")).Replace("&", "&&")
                                                _lblSinger_No_1.Text = ("2. " & SingerList(0, col).Value.ToString & ":  " & SingerList(1, col).Value.ToString.Replace(" (Multiplexed)", "").Replace(" (No lead vocal)", "").Replace(" (No lead or backing vocal)", "")).Replace("&", "&&")
                                                FoundNext = True
                                            End If
                                        Else
                                            Form3._lblSinger_No_1.Text = (SingerList(0, col).Value.ToString & ":  " & SingerList(1, col).Value.ToString.Replace(" (Multiplexed)", "").Replace(" (No lead vocal)", "").Replace(" (No lead or backing vocal)", "")).Replace("&", "&&")
                                            _lblSinger_No_1.Text = ("2. " & SingerList(0, col).Value.ToString & ":  " & SingerList(1, col).Value.ToString.Replace(" (Multiplexed)", "").Replace(" (No lead vocal)", "").Replace(" (No lead or backing vocal)", "")).Replace("&", "&&")
                                            FoundNext = True
                                        End If
                                    Else
                                        'not performer mode, and we hide track titles, still check if queued only is enabled
                                        If ModData.Config.Rotation_ShowQueuedOnly Then
                                            'It is not performer mode, so singer name only is set
                                            If SingerList(1, col).Value.ToString <> ModData.UI_Messages.SkipSingerMessage And SingerList(1, col).Value.ToString <> ModData.UI_Messages.SingerOnBreakMessage Then
                                                Form3._lblSinger_No_1.Text = (SingerList(0, col).Value.ToString).Replace("&", "&&")
                                                _lblSinger_No_1.Text = ("2. " & SingerList(0, col).Value.ToString).Replace("&", "&&")
                                                FoundNext = True
                                            End If
                                        Else
                                            'It is not performer mode, so singer name only is set
                                            Form3._lblSinger_No_1.Text = (SingerList(0, col).Value.ToString).Replace("&", "&&")
                                            _lblSinger_No_1.Text = ("2. " & SingerList(0, col).Value.ToString).Replace("&", "&&")
                                            FoundNext = True
                                        End If
                                    End If
                                End If
                                If FoundNext Then
                                    ' Form3's lbl2 marker is shown together with the second singer
                                    ' label.
                                    Form3._lblSinger_No_1.Visible = True
                                    Form3.lbl2.Visible = True

                                    _lblSinger_No_1.Visible = True
                                End If
                            End If
                        Catch ex As Exception
                        End Try
                    ' Third slot, numbered "3." on this form.
                    Case 2
                        Try
                            ' Slot 2 needs MaxSingers of at least 4.
                            If MaxSingerDisplay > 2 Then
                                If ModData.Config.PerformerMode Then
                                    Form3._lblSinger_No_2.Text = ("  " & SingerList(1, col).Value.ToString.Replace(" (Multiplexed)", "").Replace(" (No lead vocal)", "").Replace(" (No lead or backing vocal)", "")).Replace("&", "&&")
                                    _lblSinger_No_2.Text = ("3. " & SingerList(1, col).Value.ToString.Replace(" (Multiplexed)", "").Replace(" (No lead vocal)", "").Replace(" (No lead or backing vocal)", "")).Replace("&", "&&")
                                    FoundNext = True
                                Else
                                    If ModData.Config.ShowTrack Then
                                        If ModData.Config.Rotation_ShowQueuedOnly Then
                                            If SingerList(1, col).Value.ToString <> ModData.UI_Messages.SkipSingerMessage And SingerList(1, col).Value.ToString <> ModData.UI_Messages.SingerOnBreakMessage Then
                                                Form3._lblSinger_No_2.Text = (SingerList(0, col).Value.ToString & ":  " & SingerList(1, col).Value.ToString.Replace(" (Multiplexed)", "").Replace(" (No lead vocal)", "").Replace(" (No lead or backing vocal)", "")).Replace("&", "&&")
                                                _lblSinger_No_2.Text = ("3. " & SingerList(0, col).Value.ToString & ":  " & SingerList(1, col).Value.ToString.Replace(" (Multiplexed)", "").Replace(" (No lead vocal)", "").Replace(" (No lead or backing vocal)", "")).Replace("&", "&&")
                                                FoundNext = True
                                            End If
                                        Else
                                            Form3._lblSinger_No_2.Text = (SingerList(0, col).Value.ToString & ":  " & SingerList(1, col).Value.ToString.Replace(" (Multiplexed)", "").Replace(" (No lead vocal)", "").Replace(" (No lead or backing vocal)", "")).Replace("&", "&&")
                                            _lblSinger_No_2.Text = ("3. " & SingerList(0, col).Value.ToString & ":  " & SingerList(1, col).Value.ToString.Replace(" (Multiplexed)", "").Replace(" (No lead vocal)", "").Replace(" (No lead or backing vocal)", "")).Replace("&", "&&")
                                            FoundNext = True
                                        End If
                                    Else
                                        'not performer mode, and we hide track titles, still check if queued only is enabled
                                        If ModData.Config.Rotation_ShowQueuedOnly Then
                                            'It is not performer mode, so singer name only is set
                                            If SingerList(1, col).Value.ToString <> ModData.UI_Messages.SkipSingerMessage And SingerList(1, col).Value.ToString <> ModData.UI_Messages.SingerOnBreakMessage Then
                                                Form3._lblSinger_No_2.Text = (SingerList(0, col).Value.ToString).Replace("&", "&&")
                                                _lblSinger_No_2.Text = ("3. " & SingerList(0, col).Value.ToString).Replace("&", "&&")
                                                FoundNext = True
                                            End If
                                        Else
                                            'It is not performer mode, so singer name only is set
                                            Form3._lblSinger_No_2.Text = (SingerList(0, col).Value.ToString).Replace("&", "&&")
                                            _lblSinger_No_2.Text = ("3. " & SingerList(0, col).Value.ToString).Replace("&", "&&")
                                            FoundNext = True
                                        End If
                                    End If
                                End If
                                If FoundNext Then
                                    Form3._lblSinger_No_2.Visible = True
                                    Form3.lbl3.Visible = True

                                    _lblSinger_No_2.Visible = True
                                End If
                            End If
                        Catch ex As Exception
                        End Try
                    ' Fourth slot, numbered "4." on this form.
                    Case 3
                        Try
                            ' Slot 3 needs MaxSingers of at least 5.
                            If MaxSingerDisplay > 3 Then
                                If ModData.Config.PerformerMode Then
                                    Form3._lblSinger_No_3.Text = ("  " & SingerList(1, col).Value.ToString.Replace(" (Multiplexed)", "").Replace(" (No lead vocal)", "").Replace(" (No lead or backing vocal)", "")).Replace("&", "&&")
                                    _lblSinger_No_3.Text = ("4. " & SingerList(1, col).Value.ToString.Replace(" (Multiplexed)", "").Replace(" (No lead vocal)", "").Replace(" (No lead or backing vocal)", "")).Replace("&", "&&")
                                    FoundNext = True
                                Else
                                    If ModData.Config.ShowTrack Then
                                        If ModData.Config.Rotation_ShowQueuedOnly Then
                                            If SingerList(1, col).Value.ToString <> ModData.UI_Messages.SkipSingerMessage And SingerList(1, col).Value.ToString <> ModData.UI_Messages.SingerOnBreakMessage Then
                                                Form3._lblSinger_No_3.Text = (SingerList(0, col).Value.ToString & ":  " & SingerList(1, col).Value.ToString.Replace(" (Multiplexed)", "").Replace(" (No lead vocal)", "").Replace(" (No lead or backing vocal)", "")).Replace("&", "&&")
                                                _lblSinger_No_3.Text = ("4. " & SingerList(0, col).Value.ToString & ":  " & SingerList(1, col).Value.ToString.Replace(" (Multiplexed)", "").Replace(" (No lead vocal)", "").Replace(" (No lead or backing vocal)", "")).Replace("&", "&&")
                                                FoundNext = True
                                            End If
                                        Else
                                            Form3._lblSinger_No_3.Text = (SingerList(0, col).Value.ToString & ":  " & SingerList(1, col).Value.ToString.Replace(" (Multiplexed)", "").Replace(" (No lead vocal)", "").Replace(" (No lead or backing vocal)", "")).Replace("&", "&&")
                                            _lblSinger_No_3.Text = ("4. " & SingerList(0, col).Value.ToString & ":  " & SingerList(1, col).Value.ToString.Replace(" (Multiplexed)", "").Replace(" (No lead vocal)", "").Replace(" (No lead or backing vocal)", "")).Replace("&", "&&")
                                            FoundNext = True
                                        End If
                                    Else
                                        'not performer mode, and we hide track titles, still check if queued only is enabled
                                        If ModData.Config.Rotation_ShowQueuedOnly Then
                                            'It is not performer mode, so singer name only is set
                                            If SingerList(1, col).Value.ToString <> ModData.UI_Messages.SkipSingerMessage And SingerList(1, col).Value.ToString <> ModData.UI_Messages.SingerOnBreakMessage Then
                                                Form3._lblSinger_No_3.Text = (SingerList(0, col).Value.ToString).Replace("&", "&&")
                                                _lblSinger_No_3.Text = ("4. " & SingerList(0, col).Value.ToString).Replace("&", "&&")
                                                FoundNext = True
                                            End If
                                        Else
                                            'It is not performer mode, so singer name only is set
                                            Form3._lblSinger_No_3.Text = (SingerList(0, col).Value.ToString).Replace("&", "&&")
                                            _lblSinger_No_3.Text = ("4. " & SingerList(0, col).Value.ToString).Replace("&", "&&")
                                            FoundNext = True
                                        End If
                                    End If
                                End If
                                If FoundNext Then
                                    Form3._lblSinger_No_3.Visible = True
                                    Form3.lbl4.Visible = True

                                    _lblSinger_No_3.Visible = True
                                End If
                            End If
                        Catch ex As Exception
                        End Try
                    ' Fifth and last slot; after it fills, col2 becomes 5 and no later row matches
                    ' any Case.
                    Case 4
                        Try
                            ' Slot 4 needs MaxSingers of at least 6, so a MaxSingers above 6 still
                            ' shows only five singers.
                            If MaxSingerDisplay > 4 Then
                                If ModData.Config.PerformerMode Then
                                    Form3._lblSinger_No_4.Text = ("  " & SingerList(1, col).Value.ToString.Replace(" (Multiplexed)", "").Replace(" (No lead vocal)", "").Replace(" (No lead or backing vocal)", "")).Replace("&", "&&")
                                    _lblSinger_No_4.Text = ("5. " & SingerList(1, col).Value.ToString.Replace(" (Multiplexed)", "").Replace(" (No lead vocal)", "").Replace(" (No lead or backing vocal)", "")).Replace("&", "&&")
                                    FoundNext = True
                                Else
                                    If ModData.Config.ShowTrack Then
                                        If ModData.Config.Rotation_ShowQueuedOnly Then
                                            If SingerList(1, col).Value.ToString <> ModData.UI_Messages.SkipSingerMessage And SingerList(1, col).Value.ToString <> ModData.UI_Messages.SingerOnBreakMessage Then
                                                Form3._lblSinger_No_4.Text = (SingerList(0, col).Value.ToString & ":  " & SingerList(1, col).Value.ToString.Replace(" (Multiplexed)", "").Replace(" (No lead vocal)", "").Replace(" (No lead or backing vocal)", "")).Replace("&", "&&")
                                                _lblSinger_No_4.Text = ("5. " & SingerList(0, col).Value.ToString & ":  " & SingerList(1, col).Value.ToString.Replace(" (Multiplexed)", "").Replace(" (No lead vocal)", "").Replace(" (No lead or backing vocal)", "")).Replace("&", "&&")
                                                FoundNext = True
                                            End If
                                        Else
                                            Form3._lblSinger_No_4.Text = (SingerList(0, col).Value.ToString & ":  " & SingerList(1, col).Value.ToString.Replace(" (Multiplexed)", "").Replace(" (No lead vocal)", "").Replace(" (No lead or backing vocal)", "")).Replace("&", "&&")
                                            _lblSinger_No_4.Text = ("5. " & SingerList(0, col).Value.ToString & ":  " & SingerList(1, col).Value.ToString.Replace(" (Multiplexed)", "").Replace(" (No lead vocal)", "").Replace(" (No lead or backing vocal)", "")).Replace("&", "&&")
                                            FoundNext = True
                                        End If
                                    Else
                                        'not performer mode, and we hide track titles, still check if queued only is enabled
                                        If ModData.Config.Rotation_ShowQueuedOnly Then
                                            'It is not performer mode, so singer name only is set
                                            If SingerList(1, col).Value.ToString <> ModData.UI_Messages.SkipSingerMessage And SingerList(1, col).Value.ToString <> ModData.UI_Messages.SingerOnBreakMessage Then
                                                Form3._lblSinger_No_4.Text = (SingerList(0, col).Value.ToString).Replace("&", "&&")
                                                _lblSinger_No_4.Text = ("5. " & SingerList(0, col).Value.ToString).Replace("&", "&&")
                                                FoundNext = True
                                            End If
                                        Else
                                            'It is not performer mode, so singer name only is set
                                            Form3._lblSinger_No_4.Text = (SingerList(0, col).Value.ToString).Replace("&", "&&")
                                            _lblSinger_No_4.Text = ("5. " & SingerList(0, col).Value.ToString).Replace("&", "&&")
                                            FoundNext = True
                                        End If
                                    End If
                                End If
                                If FoundNext Then
                                    Form3._lblSinger_No_4.Visible = True
                                    Form3.lbl5.Visible = True
                                    _lblSinger_No_4.Visible = True
                                End If
                            End If
                        Catch ex As Exception
                        End Try

                End Select

                ' Worked trace with queued-only on, rows [A on break, B, C] and MaxSingers 6. Row
                ' A fails the filter, so col2 stays 0. Row B fills "1." and col2 becomes 1. Row C
                ' fills "2." and col2 becomes 2.
                If FoundNext Then
                    FoundNext = False
                    'Find Next Up Singer
                    col2 = col2 + 1
                End If

            Next
        End If
        ' Lowered only on normal completion; the per-slot Try blocks keep slot errors from
        ' escaping before this line.
        DoingUpdateSingers = False
    End Sub

    ''' <summary>
    ''' Adds the song selected in SearchList to the rotation under a singer name typed into
    ''' frmAddSinger. The rotation row is written with the column layout that UpdateSingers reads.
    ''' </summary>
    Private Sub AddToRotation2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AddToRotation2.Click
        ' An empty search grid means there is no song to queue, so the dialog is not shown.
        If SearchList.RowCount > 0 Then
            If frmAddSinger.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' An empty name is rejected, but the name is only trimmed when the row is added
                ' below.
                If frmAddSinger.Result <> "" Then
                    ' The ID is derived from search columns 4 and 3 of the selected row, passed in
                    ' that order, and stored as the last rotation column.
                    Dim ID As String = Get_ID_From_Filename(SearchList(4, SearchList.CurrentRow.Index).Value.ToString, SearchList(3, SearchList.CurrentRow.Index).Value.ToString)
                    ' Rotation columns are: trimmed singer, "col0 - col1" of the search row as the
                    ' displayed track, search column 3, a fixed "0.00", search column 4, search
                    ' column 6, an empty string, then the ID. Column 1 is the text UpdateSingers
                    ' strips suffixes from and compares against the skip and break messages.
                    SingerList.Rows.Add(Strings.Trim(frmAddSinger.Result), SearchList(0, SearchList.CurrentRow.Index).Value.ToString & " - " & SearchList(1, SearchList.CurrentRow.Index).Value.ToString, SearchList(3, SearchList.CurrentRow.Index).Value.ToString, "0.00", SearchList(4, SearchList.CurrentRow.Index).Value.ToString, SearchList(6, SearchList.CurrentRow.Index).Value.ToString, "", ID)
                    ' Lets the grid and any handlers raised by Rows.Add run before the change is
                    ' flagged.
                    Application.DoEvents()
                    ' Only sets a flag that the rotation changed; nothing is sent from this
                    ' handler.
                    DoSendRotationChangeToClients = True
                End If
            End If
        End If
    End Sub

    Private Sub SingerList_RowsDefaultCellStyleChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SingerList.RowsDefaultCellStyleChanged

    End Sub

    ''' <summary>
    ''' Reacts to rows leaving the rotation by flagging a singer-list update and refreshing the
    ''' grid. It does not call UpdateSingers directly.
    ''' </summary>
    Private Sub SingerList_RowsRemoved(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewRowsRemovedEventArgs) Handles SingerList.RowsRemoved
        ' The If only skips a redundant write; the flag ends up True either way.
        If DoUpdateSingers = False Then DoUpdateSingers = True
        If (SingerList.RowCount > 0) Then
            EditSingerToolStripMenuItem.Visible = True
            ' The load-next button is enabled only while no CDG is showing. Nothing in this
            ' handler disables it, including when the list becomes empty.
            If CdgVisible() = False Then CmdLoadNextSinger.Enabled = True
        Else
            ' With no rows left there is no singer to edit, so the edit menu entry is hidden.
            EditSingerToolStripMenuItem.Visible = False
        End If
        ' Forces the grid to repaint straight away after the removal.
        SingerList.Refresh()
    End Sub

    ''' <summary>
    ''' Delegates the whole load-next action to LoadNextSinger.
    ''' </summary>
    Private Sub CmdLoadNextSinger_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdLoadNextSinger.Click
        LoadNextSinger()
    End Sub

End Class
