''' <summary>
''' A dialog edits four text lines for its owner form, each with a scroll flag and a font code. Load
''' disables the owner. In edit mode it fills the check boxes and font lists from scrl and FontS;
''' otherwise it clears everything. It then shows the stored texts. OK writes back every non-empty
''' line, builds Description, calls the owner's UpdateData and closes. Closing re-enables the owner.
''' Callers set the public fields before showing the form with an owner.
''' </summary>
Public Class frm2Lines
    Public line1Text As String
    Public line2Text As String
    Public line3Text As String
    Public line4Text As String
    ''' <summary>
    ''' Declares five elements, indices 0 to 4; only 0 to 3 are used, one per line.
    ''' </summary>
    Public scrl(4) As Boolean
    ''' <summary>
    ''' Holds codes such as "[fo1]" produced by SelectFont; Load reads the character at index 3 back
    ''' as a list index.
    ''' </summary>
    Public FontS(4) As String
    Public frmsender As Object
    Public Description As String
    Public EditMode As Boolean

    Private Sub frm2Lines_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        frmsender.Enabled = True
    End Sub

    Private Sub frm2Lines_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' An owner is required, since frmsender is used late-bound here, at closing and for
        ' UpdateData.
        frmsender = Me.Owner
        frmsender.Enabled = False
        If EditMode = True Then
            chkScroll1.Checked = scrl(0)
            chkScroll2.Checked = scrl(1)
            chkScroll3.Checked = scrl(2)
            chkScroll4.Checked = scrl(3)
            If FontS(0) <> "" Then
                ' Reverses SelectFont: "[fo2]".Chars(3) is "2", Val gives 2, so item 2 is
                ' selected.
                cmbLine1Font.SelectedIndex = Val(FontS(0).Chars(3))
            Else : cmbLine1Font.SelectedIndex = 0
            End If
            If FontS(1) <> "" Then
                cmbLine2Font.SelectedIndex = Val(FontS(1).Chars(3))
            Else : cmbLine2Font.SelectedIndex = 0
            End If
            If FontS(2) <> "" Then
                cmbLine3Font.SelectedIndex = Val(FontS(2).Chars(3))
            Else : cmbLine3Font.SelectedIndex = 0
            End If
            If FontS(3) <> "" Then
                cmbLine4Font.SelectedIndex = Val(FontS(3).Chars(3))
            Else : cmbLine4Font.SelectedIndex = 0
            End If
        Else : btnClrFlds_Click(sender, e)
        End If
        ' Runs in both modes; after the clear in non-edit mode the fields are empty, so the boxes
        ' stay blank.
        TextBoxLine1.Text = line1Text
        TextBoxLine2.Text = line2Text
        TextBoxLine3.Text = line3Text
        TextBoxLine4.Text = line4Text
    End Sub

    Private Sub btnOk_Click(sender As Object, e As EventArgs) Handles btnOk.Click
        ' An empty box skips its line entirely, so that line's earlier text, scroll flag and font
        ' code are kept rather than cleared.
        If TextBoxLine1.Text <> "" Then
            line1Text = TextBoxLine1.Text
            scrl(0) = chkScroll1.Checked
            FontS(0) = SelectFont(cmbLine1Font.SelectedItem)
        End If
        If TextBoxLine2.Text <> "" Then
            line2Text = TextBoxLine2.Text
            scrl(1) = chkScroll2.Checked
            FontS(1) = SelectFont(cmbLine2Font.SelectedItem)
        End If
        If TextBoxLine3.Text <> "" Then
            line3Text = TextBoxLine3.Text
            scrl(2) = chkScroll3.Checked
            FontS(2) = SelectFont(cmbLine3Font.SelectedItem)
        End If
        If TextBoxLine4.Text <> "" Then
            line4Text = TextBoxLine4.Text
            scrl(3) = chkScroll4.Checked
            FontS(3) = SelectFont(cmbLine4Font.SelectedItem)
        End If
        Description = line1Text + "|" + line2Text + "|" + line3Text + "|" + line4Text
        ' A late-bound call; the owner is expected to read this form's public fields, including
        ' Description.
        frmsender.UpdateData()
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        ' Clears the stored texts and scroll flags before closing; FontS and Description keep
        ' their earlier values.
        btnClrFlds_Click(sender, e)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Resets the stored texts, the scroll flags and the controls together; FontS is not touched
    ''' here.
    ''' </summary>
    Private Sub btnClrFlds_Click(sender As Object, e As EventArgs) Handles btnClrFlds.Click
        line1Text = "" : line2Text = "" : line3Text = "" : line4Text = ""
        TextBoxLine1.Text = "" : TextBoxLine2.Text = "" : TextBoxLine3.Text = "" : TextBoxLine4.Text = ""
        scrl(0) = False : scrl(1) = False : scrl(2) = False : scrl(3) = False
        cmbLine1Font.SelectedIndex = 0 : cmbLine2Font.SelectedIndex = 0
        cmbLine3Font.SelectedIndex = 0 : cmbLine4Font.SelectedIndex = 0
        chkScroll1.Checked = False : chkScroll2.Checked = False : chkScroll3.Checked = False : chkScroll4.Checked = False
    End Sub

    Private Function SelectFont(value As String) As String
        ' Any other item, including no selection, falls through to the "[fo0]" default.
        Dim tempstr As String = "[fo0]"
        Select Case value
            Case "Big"
                tempstr = "[fo1]"
            Case "Big Caps"
                tempstr = "[fo2]"
        End Select

        Return tempstr
    End Function

    Private Sub Enhancements_L1_Click(sender As Object, e As EventArgs) Handles btnTimeL1.Click, btnDateL1.Click, btnTempL1.Click
        Select Case True
            Case sender Is btnDateL1 : TextBoxLine1.Text += "#DATE# "
            Case sender Is btnTempL1 : TextBoxLine1.Text += "#TEMP# "
            Case sender Is btnTimeL1 : TextBoxLine1.Text += "#TIME# "
        End Select
    End Sub

    Private Sub Enhancements_L2_Click(sender As Object, e As EventArgs) Handles btnTempL2.Click, btnDateL2.Click, btnTimeL2.Click
        Select Case True
            Case sender Is btnDateL2 : TextBoxLine2.Text += "#DATE# "
            Case sender Is btnTempL2 : TextBoxLine2.Text += "#TEMP# "
            Case sender Is btnTimeL2 : TextBoxLine2.Text += "#TIME# "
        End Select
    End Sub

    Private Sub Enhancements_L3_Click(sender As Object, e As EventArgs) Handles btnTempL3.Click, btnDateL3.Click, btnTimeL3.Click
        Select Case True
            Case sender Is btnDateL3 : TextBoxLine3.Text += "#DATE# "
            Case sender Is btnTempL3 : TextBoxLine3.Text += "#TEMP# "
            Case sender Is btnTimeL3 : TextBoxLine3.Text += "#TIME# "
        End Select
    End Sub

    Private Sub Enhancements_L4_Click(sender As Object, e As EventArgs) Handles btnTempL4.Click, btnDateL4.Click, btnTimeL4.Click
        Select Case True
            Case sender Is btnDateL4 : TextBoxLine4.Text += "#DATE# "
            Case sender Is btnTempL4 : TextBoxLine4.Text += "#TEMP# "
            Case sender Is btnTimeL4 : TextBoxLine4.Text += "#TIME# "
        End Select
    End Sub

End Class
