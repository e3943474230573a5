''' <summary>
''' Collects or edits one message entry (its kind, display flag, text, fonts, scroll flags and
''' duration) and hands the result back to the form that opened it. On load it disables its owner
''' and fills the controls, from the public fields when Edit is set or with defaults otherwise. The
''' kind combo then decides which controls are visible and what text is stored for the kind. OK
''' copies the control values into the public fields through UpdateData, then calls the owner's
''' RefreshMsgList with this form. Any close re-enables the owner and clears Edit.
''' </summary>
Public Class frmAddMessage
    Public Type As String
    Public Display As Boolean
    Public Description As String
    ''' <summary>
    ''' Four slots, indexes 0 to 3. Single-line kinds use only slot 0, and the four-line kind uses
    ''' one slot per line; mScroll follows the same layout.
    ''' </summary>
    Public mFont(3) As String
    Public Duration As UInt16
    Public mScroll(3) As Boolean
    ''' <summary>
    ''' The duration list runs from this value down to 0, so a duration d sits at list index
    ''' DurationChoices - d.
    ''' </summary>
    Private DurationChoices As UInt16 = 99
    Public frmSender   As Object
    Private Const TextPrompt As String = "Input the message that will be shown:"
    Private Const GeneralConf As String = "Click Configure button to open the delailed configuration window:"

    Private frm4Lines As New frm2Lines
    Private AeroGraphics As New AeroForm

    Public Edit As Boolean

    Private Sub PopulateData()
        For j As Integer = DurationChoices To 0 Step -1
            UpDownDuration.Items.Add(j)
        Next

        ' Check for edit mode and populate the form
        If Edit Then
            combKind.SelectedIndex = TexttoIndex(Type)
            cbDisplay.Checked = Display
            txtText.Text = Description
            cmbFont.SelectedIndex = TexttoIndex(mFont(0))
            ' Turns the stored duration back into its list position: Duration 5 gives index 99 - 5
            ' = 94.
            UpDownDuration.SelectedIndex = DurationChoices - Duration
            cbScroll.Checked = mScroll(0)
        Else
            combKind.SelectedIndex = 0
            ' The items are Integers, so this selects the item equal to 1, which is at index 98,
            ' not the item at index 1.
            UpDownDuration.SelectedItem = 1
            cmbFont.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' Kind names and font names share the same index range, so one lookup serves both combos.
    ''' Unrecognised text falls back to index 0.
    ''' </summary>
    Private Function TexttoIndex(ByVal text As String) As UInt16
        Select Case text
            Case "Text", "Small" : Return 0
            Case "Text (Up to 4 lines)", "Big" : Return 1
            Case "Graphic", "Big Caps" : Return 2
            Case "Temperature", "Rotated" : Return 3
            Case "Date" : Return 4
            Case "Time" : Return 5
            Case Else : Return 0
        End Select
    End Function

    Private Sub frmAddMessage_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' "Un-screwing up" the dialog disabling on the owner form
        frmSender.Enabled = True
        ' Clearing Edit makes the next showing of this instance start in add mode unless the
        ' caller sets Edit again.
        Edit = False
    End Sub

    Private Sub frmAddMessage_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        frmSender = Me.Owner


        ' Dialog disable
        frmSender.Enabled = False
        PopulateData()
    End Sub


    Private Sub btn4Lines_Click(sender As System.Object, e As System.EventArgs) Handles btn4Lines.Click
        ' Checking for edit mode
        If Edit Then
            ' Preloading form data
            Dim DescParams() As String = Split(Me.Description & "|||", "|")

            frm4Lines.line1Text = DescParams(0)
            frm4Lines.line2Text = DescParams(1)
            frm4Lines.line3Text = DescParams(2)
            frm4Lines.line4Text = DescParams(3)
            For i As Integer = 0 To 3
                frm4Lines.FontS(i) = mFont(i)
                frm4Lines.scrl(i) = mScroll(i)
            Next
            frm4Lines.EditMode = True
        Else
            frm4Lines.EditMode = False
        End If
        ' Dialog disabling and frm4Lines showing
        Me.Enabled = False
        frm4Lines.ShowDialog(Me)
    End Sub

    Private Sub btnGraphics_Click(sender As System.Object, e As System.EventArgs) Handles btnGraphics.Click
        AeroGraphics.showJustToSelect = True
        AeroGraphics.ShowDialog(Me)
    End Sub

    ''' <summary>
    ''' For kinds without free text, txtText is hidden but still given a value, because UpdateData
    ''' stores txtText as the Description for every kind except Graphic and the four-line kind.
    ''' </summary>
    Private Sub combKind_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles combKind.SelectedIndexChanged
        Dim tmp As String = combKind.SelectedItem.ToString
        Select Case tmp
            Case "Text"
                lblPrompt.Text = TextPrompt
                lblPrompt.Visible = True
                lblScrollPrompt.Visible = True
                lblFont.Visible = True
                btn4Lines.Visible = False
                btnGraphics.Visible = False
                txtText.Visible = True
                cbScroll.Visible = True
                cmbFont.Visible = True
            Case "Text (Up to 4 lines)"
                lblPrompt.Text = GeneralConf
                lblPrompt.Visible = True
                lblScrollPrompt.Visible = False
                lblFont.Visible = False
                btnGraphics.Visible = False
                btn4Lines.Visible = True
                txtText.Visible = False
                ' The four-line kind parks its Description here only for display, since UpdateData
                ' takes the real value from frm4Lines.
                txtText.Text = Description
                cbScroll.Visible = False
                cmbFont.Visible = False
            Case "Graphic"
                lblPrompt.Text = GeneralConf
                lblPrompt.Visible = True
                lblScrollPrompt.Visible = True
                lblFont.Visible = False
                btn4Lines.Visible = False
                btnGraphics.Visible = True
                txtText.Visible = False
                txtText.Text = ""
                cbScroll.Visible = True
                cmbFont.Visible = False
            Case "Temperature"
                lblPrompt.Visible = False
                lblScrollPrompt.Visible = True
                lblFont.Visible = True
                btn4Lines.Visible = False
                btnGraphics.Visible = False
                txtText.Visible = False
                txtText.Text = "--C˚"
                cbScroll.Visible = True
                cmbFont.Visible = True
            Case "Date"
                lblPrompt.Visible = False
                lblScrollPrompt.Visible = True
                lblFont.Visible = True
                btn4Lines.Visible = False
                btnGraphics.Visible = False
                txtText.Visible = False
                txtText.Text = Date.Today
                cbScroll.Visible = True
                cmbFont.Visible = True
            Case "Time"
                lblPrompt.Visible = False
                lblScrollPrompt.Visible = True
                lblFont.Visible = True
                btn4Lines.Visible = False
                btnGraphics.Visible = False
                txtText.Visible = False
                ' The minute is not zero-padded, so 9:05 is stored as "9:5".
                txtText.Text = TimeOfDay.Hour & ":" & TimeOfDay.Minute
                cbScroll.Visible = True
                cmbFont.Visible = True
        End Select
    End Sub

    Private Sub btnOK_Click(sender As System.Object, e As System.EventArgs) Handles btnOK.Click
        UpdateData()
        ' RefreshMsgList is called late-bound on the Object-typed owner. UpdateData must run first
        ' so that the owner reads the new field values.
        frmSender.RefreshMsgList(Me)
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Sub UpdateData()
        With Me
            .Type = .combKind.SelectedItem.ToString()
            ' CheckState converts to Boolean: Unchecked gives False, while Checked and
            ' Indeterminate both give True.
            .Display = .cbDisplay.CheckState
            .Duration = .UpDownDuration.SelectedItem
            If Me.Type <> "Text (Up to 4 lines)" Then
                .mFont(0) = .cmbFont.SelectedItem.ToString()
                .mScroll(0) = .cbScroll.Checked
                If Type <> "Graphic" Then
                    .Description = .txtText.Text
                End If
            Else
                ' The four-line values are copied only when the child dialog produced a non-empty
                ' Description; otherwise the earlier fonts, scroll flags and Description are kept.
                If frm4Lines.Description <> "" Then
                    For c As Integer = 0 To 3
                        mFont(c) = frm4Lines.FontS(c)
                        mScroll(c) = frm4Lines.scrl(c)
                    Next
                    .Description = frm4Lines.Description
                    .Edit = True
                End If

            End If
        End With
    End Sub

End Class
