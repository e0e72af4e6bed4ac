Partial Public Class frmREPORT
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Turning the source filter off disables the list and also clears every check, so a greyed-out
    ''' list never carries a selection.
    ''' </summary>
    Private Sub chkFilterSource_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkFilterSource.CheckedChanged
        Dim I, TTL
        If chkFilterSource.Checked Then
            lstSource.Enabled = True
        Else
            lstSource.Enabled = False
            TTL = lstSource.Items.Count
            ' The guard skips the loop when the list is empty, because For 0 To -1 would do
            ' nothing anyway.
            If TTL > 0 Then
                For I = 0 To TTL - 1 'GO THROUGH ALL ITEMS IN ARRYAS NOW
                    lstSource.SetItemChecked(I, False) ' UNCHECK IT
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Select-all does nothing unless source filtering is on, so items cannot be checked while the
    ''' list is disabled.
    ''' </summary>
    Private Sub cmdsall_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdsall.Click
        Dim I, TTL
        If Not chkFilterSource.Checked Then Exit Sub
        TTL = lstSource.Items.Count
        If TTL > 0 Then
            For I = 0 To TTL - 1 'GO THROUGH ALL ITEMS IN ARRYAS NOW
                lstSource.SetItemChecked(I, True) ' CHECK IT
            Next
        End If
    End Sub

    ''' <summary>
    ''' Unlike select-all, clearing works whether or not source filtering is on.
    ''' </summary>
    Private Sub cmdsclear_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdsclear.Click
        Dim I, TTL
        TTL = lstSource.Items.Count
        If TTL > 0 Then
            For I = 0 To TTL - 1 'GO THROUGH ALL ITEMS IN ARRYAS NOW
                lstSource.SetItemChecked(I, False) ' UNCHECK IT
            Next
        End If
    End Sub

    ''' <summary>
    ''' Reloads the user combo either with every user or only those whose ISDELETED is 'N', passing
    ''' "&lt;All Users&gt;" along to LOAD_COMBOBOX.
    ''' </summary>
    Private Sub chkIncludeDeleted_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkIncludeDeleted.CheckedChanged
        If chkIncludeDeleted.Checked Then
            LOAD_COMBOBOX(dt, "SELECT * FROM POS_USERS ORDER BY USERID", "UserId", cboUSERID, "<All Users>", False)
        Else
            LOAD_COMBOBOX(dt, "SELECT * FROM POS_USERS WHERE ISDELETED='N' ORDER BY USERID", "UserId", cboUSERID, "<All Users>", False)
        End If
        ' Resets the selection to the first entry after every reload, so the previous choice is
        ' not carried over.
        cboUSERID.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' CheckedChanged fires on the radio button that turns off as well as the one that turns on, so
    ''' work is done only for the button that became checked.
    ''' </summary>
    Private Sub optShowProducts_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optShowProducts.CheckedChanged
        If optShowProducts.Checked Then
            ' Switching between products and parts drops any specific-item filter and clears the
            ' scanned label.
            chkSpecificItem.Checked = False
            lblUPCSCAN.Text = ""

            optNewItem.Text = "Show One Product Per Line Total with Instock Qty"
            optTrans.Text = "Show Product for Each Transactional Change in Qty"
            chkSpecificItem.Text = "Filter Specific Product:"
            ' The label sits at 168 here but at 144 for parts, placing it after the differing
            ' checkbox caption.
            lblUPCSCAN.Left = 168
            setup_listboxes()

        End If
    End Sub

    Private Sub optShowParts_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optShowParts.CheckedChanged
        If optShowParts.Checked Then
            chkSpecificItem.Checked = False
            lblUPCSCAN.Text = ""
            optNewItem.Text = "Show One Part Per Line Total with Instock Qty"
            optTrans.Text = "Show Part for Each Transactional Change in Qty"
            chkSpecificItem.Text = "Filter Specific Part:"
            lblUPCSCAN.Left = 144
            setup_listboxes()

        End If
    End Sub

    ''' <summary>
    ''' Keeps start no later than end. For example, moving the end to the 3rd while the start is the
    ''' 5th pulls the start back to the 3rd. That change fires the other handler, which finds the
    ''' dates equal and stops, so the two handlers never loop.
    ''' </summary>
    Private Sub dtSELDATEEND_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtSELDATEEND.ValueChanged
        If dtSELDATE.Value > dtSELDATEEND.Value Then dtSELDATE.Value = dtSELDATEEND.Value
    End Sub

    ''' <summary>
    ''' Mirror rule: a start date moved past the end pushes the end forward to match.
    ''' </summary>
    Private Sub dtSELDATE_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtSELDATE.ValueChanged
        If dtSELDATE.Value > dtSELDATEEND.Value Then dtSELDATEEND.Value = dtSELDATE.Value
    End Sub
End Class
