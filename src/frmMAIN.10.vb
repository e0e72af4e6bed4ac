Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices.Marshal


Partial Public Class frmMAIN
    Inherits System.Windows.Forms.Form

#Region " *** INPUT ACTIONS ***"
    'INPUT SCANS AND KEYS TO FIND ITEMS
    Private Sub cmdALI_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdALI.Click
        ' The column arithmetic on the cart rows below is resolved at run time from the row's
        ' column values.
        Dim objDataRow As DataRow
        Dim dtDataTable As DataTable
        Dim strMSG As Object
        ' Both start as empty strings because the description prompt is skipped when the
        ' amount is blank; the later blank checks then read "" rather than Nothing.
        Dim strPRICE As String = ""
        Dim strDESCR2 As String = ""
        Dim strUPC As String

        dtDataTable = New DataTable

        'STRIP SLASHES AND QUOTES FROM INPUT
        txtUPC_SCAN.Text = Replace(txtUPC_SCAN.Text, "\", "")
        ' Backslashes, forward slashes and apostrophes are removed from the textbox itself, so
        ' every later read of txtUPC_SCAN.Text, including the item lookup in the final branch,
        ' already lacks them.
        txtUPC_SCAN.Text = Replace(txtUPC_SCAN.Text, "/", "")
        txtUPC_SCAN.Text = Replace(txtUPC_SCAN.Text, "'", "")

        'IF NOTHING IN SCAN TEXTBOX THEN EXIT
        If txtUPC_SCAN.Text.Trim.Length = 0 Then
            ' Whitespace-only input returns here without clearing the textbox, and nothing is
            ' added to the cart.
            Exit Sub
        End If

        'PREPARE INPUT TEXT
        strUPC = Mid(txtUPC_SCAN.Text, 1, Len(txtUPC_SCAN.Text))

        ' Chr(34) is the double quote and Chr(39) the apostrophe; these are removed only from
        ' strUPC, not from the textbox, so the final branch can still pass double quotes on.
        strUPC = strUPC.Replace(Chr(34), "")
        strUPC = strUPC.Replace(Chr(39), "")

        ' The "PRODUCT" prefix test is case-sensitive, while the keyword tests below
        ' upper-case first. For example, "product" skips the search and falls through to
        ' CART_ADDROW. "?abc" or "*abc" opens the search with that text as the pattern.
        If Mid(strUPC, 1, 7) = "PRODUCT" Or Mid(strUPC, 1, 1) = "?" Or Mid(strUPC, 1, 1) = "*" Then
            Dim objSELITEM As New frmSELITEM
            ' Any input starting with PRODUCT is replaced by the bare "?" pattern before the
            ' search form is filled in.
            If Mid(strUPC, 1, 7) = "PRODUCT" Then strUPC = "?" 'WILDCARDS

            objSELITEM.lblptype.Text = "PRODUCT"
            objSELITEM.lblLIKE.Text = strUPC
            objSELITEM.ShowDialog()

            ' After the modal search closes, the choice is read from g_upcscan and g_qty; a
            ' blank g_upcscan adds nothing. GIFTCARD goes to the gift card routine, and
            ' anything else is added with the quantity in g_qty.
            If Trim(g_upcscan) <> "" Then
                If Trim(UCase(g_upcscan)) = "GIFTCARD" Then
                    CART_ADDGIFTCARD(g_upcscan)
                Else
                    CART_ADDROW(g_upcscan, g_qty)
                End If
            End If
            ' txtUPC_SCAN has a list, so its selection is reset before the text is cleared,
            ' leaving the input empty for the next scan.
            txtUPC_SCAN.SelectedIndex = -1
            txtUPC_SCAN.Text = ""
        ElseIf UCase(strUPC) = "SERVICE" Then
            ' InputBox returns "" on Cancel, so cancelling the amount skips the description
            ' prompt and the row is not added.
            strPRICE = InputBox("Please enter service amount:", , "0.00")
            If strPRICE.Trim <> "" Then
                strDESCR2 = InputBox("Please enter service description:")
            End If

            strMSG = ""
            If strPRICE.Trim = "" Then strMSG = "Must enter service amount"
            ' Each check overwrites strMSG, and the text is not displayed here. Only whether
            ' strMSG is empty decides if the row is added.
            If strDESCR2.Trim = "" Then strMSG = "Must enter service description"

            If strMSG = "" Then
                objDataRow = Cart.NewRow
                objDataRow("PTYPE") = "Service"
                objDataRow("UPC_SCAN") = "SERVICE"
                objDataRow("CATEGORY") = "SERVICE"
                ' The description is cut to its first 255 characters before it is stored.
                objDataRow("DESCRIPTION") = Mid(strDESCR2, 1, 255)
                objDataRow("COST") = 0
                objDataRow("DISC_RATE") = 0
                ' Val reads the leading numeric part of the text: "12.50" gives 12.5, while
                ' "abc" gives 0. A non-blank but non-numeric amount therefore still adds a
                ' zero-priced row.
                objDataRow("RET_PRICE") = Val(strPRICE)
                objDataRow("PRICE") = Val(strPRICE)
                objDataRow("QTY") = 1
                ' With QTY 1 and amount 12.5, RET_TOTAL_PRICE and TOTAL_PRICE are both 12.5.
                objDataRow("RET_TOTAL_PRICE") = objDataRow("QTY") * objDataRow("RET_PRICE")
                objDataRow("TOTAL_PRICE") = objDataRow("QTY") * objDataRow("PRICE")
                Cart.Rows.Add(objDataRow)
                ' Totals are recalculated only after a row is actually added; a rejected entry
                ' leaves them untouched.
                CALC_TOTALS()
            End If
            txtUPC_SCAN.SelectedIndex = -1
            txtUPC_SCAN.Text = ""
        ElseIf UCase(strUPC) = "CREDIT" Then
            strPRICE = InputBox("Please enter credit amount:", , "0.00")
            If strPRICE.Trim <> "" Then
                strDESCR2 = InputBox("Please enter credit description:")
            End If

            strMSG = ""
            If strPRICE.Trim = "" Then strMSG = "Must enter service amount"
            If strDESCR2.Trim = "" Then strMSG = "Must enter service description"

            If strMSG = "" Then
                objDataRow = Cart.NewRow
                objDataRow("PTYPE") = "Credit"
                objDataRow("UPC_SCAN") = "CREDIT"
                objDataRow("CATEGORY") = "CREDIT"
                objDataRow("DESCRIPTION") = Mid(strDESCR2, 1, 255)
                objDataRow("COST") = 0
                objDataRow("DISC_RATE") = 0
                objDataRow("RET_PRICE") = Math.Abs(Val(strPRICE))
                objDataRow("PRICE") = Math.Abs(Val(strPRICE))
                ' A quantity of -1 makes the line negative. An amount of 20 gives totals of
                ' -20, which lowers the sale. Typing "-20" is read as 20 and also gives -20.
                objDataRow("QTY") = -1
                objDataRow("RET_TOTAL_PRICE") = objDataRow("QTY") * objDataRow("RET_PRICE")
                objDataRow("TOTAL_PRICE") = objDataRow("QTY") * objDataRow("PRICE")
                Cart.Rows.Add(objDataRow)
                CALC_TOTALS()
            End If
            txtUPC_SCAN.SelectedIndex = -1
            txtUPC_SCAN.Text = ""
        ElseIf UCase(strUPC) = "PACK" Then
            ' The PACK branch follows the same prompt, check and row pattern as SERVICE, with
            ' PTYPE "Pack" and QTY 1.
            strPRICE = InputBox("Please enter pack amount:", , "0.00")
            If strPRICE.Trim <> "" Then
                strDESCR2 = InputBox("Please enter pack description:")
            End If

            strMSG = ""
            If strPRICE.Trim = "" Then strMSG = "Must enter service amount"
            If strDESCR2.Trim = "" Then strMSG = "Must enter service description"

            If strMSG = "" Then
                objDataRow = Cart.NewRow
                objDataRow("PTYPE") = "Pack"
                objDataRow("UPC_SCAN") = "PACK"
                objDataRow("CATEGORY") = "PACK"
                objDataRow("DESCRIPTION") = Mid(strDESCR2, 1, 255)
                objDataRow("COST") = 0
                objDataRow("DISC_RATE") = 0
                objDataRow("RET_PRICE") = Val(strPRICE)
                objDataRow("PRICE") = Val(strPRICE)
                objDataRow("QTY") = 1
                objDataRow("RET_TOTAL_PRICE") = objDataRow("QTY") * objDataRow("RET_PRICE")
                objDataRow("TOTAL_PRICE") = objDataRow("QTY") * objDataRow("PRICE")
                Cart.Rows.Add(objDataRow)
                CALC_TOTALS()
            End If
            txtUPC_SCAN.SelectedIndex = -1
            txtUPC_SCAN.Text = ""
        ElseIf UCase(strUPC) = "BASKET" Then
            ' The BASKET branch is the same pattern again, with PTYPE "Basket" and a positive
            ' quantity.
            strPRICE = InputBox("Please enter basket amount:", , "0.00")
            If strPRICE.Trim <> "" Then
                strDESCR2 = InputBox("Please enter basket description:")
            End If

            strMSG = ""
            If strPRICE.Trim = "" Then strMSG = "Must enter service amount"
            If strDESCR2.Trim = "" Then strMSG = "Must enter service description"

            If strMSG = "" Then
                objDataRow = Cart.NewRow
                objDataRow("PTYPE") = "Basket"
                objDataRow("UPC_SCAN") = "BASKET"
                objDataRow("CATEGORY") = "BASKET"
                objDataRow("DESCRIPTION") = Mid(strDESCR2, 1, 255)
                objDataRow("COST") = 0
                objDataRow("DISC_RATE") = 0
                objDataRow("RET_PRICE") = Val(strPRICE)
                objDataRow("PRICE") = Val(strPRICE)
                objDataRow("QTY") = 1
                objDataRow("RET_TOTAL_PRICE") = objDataRow("QTY") * objDataRow("RET_PRICE")
                objDataRow("TOTAL_PRICE") = objDataRow("QTY") * objDataRow("PRICE")
                Cart.Rows.Add(objDataRow)
                CALC_TOTALS()
            End If
            txtUPC_SCAN.SelectedIndex = -1
            txtUPC_SCAN.Text = ""
        ElseIf UCase(strUPC) = "DEPOSIT" Then
            'A DEPOSIT IS ONLY ALLOWED ON AN INVOICED SALE
            If txtPAYTYPE.Text <> "Invoiced" Then
                ' The pay-type test compares exact text, so only a txtPAYTYPE value of
                ' precisely "Invoiced" lets the deposit continue.
                MsgBox("For partial payments only use 'DEPOSIT' when the 'Payment Type' is 'Invoiced'.  That way the invoiced sale can be paid off over time (layaway) until the 'Balance Due' is zero.  All other payment types are considered paid in full at the time of sale.", , "POS Pro Shop - System Message")
                'RESET THE SCAN INPUT INDEX AND CLEAR THE TEXTBOX
                txtUPC_SCAN.SelectedIndex = -1
                txtUPC_SCAN.Text = ""
                ' The input is cleared before leaving, so the rejected DEPOSIT keyword does
                ' not stay in the box.
                Exit Sub
            End If

            strPRICE = InputBox("Please enter deposit amount:", , "0.00")
            If strPRICE.Trim <> "" Then
                strDESCR2 = InputBox("Please enter deposit info: check, cc, etc...")
            End If

            strMSG = ""
            If strPRICE.Trim = "" Then strMSG = "Must enter a deposit amount"
            If strDESCR2.Trim = "" Then strMSG = "Must enter a deposit description"

            If strMSG = "" Then
                objDataRow = Cart.NewRow
                objDataRow("PTYPE") = "Deposit"
                objDataRow("UPC_SCAN") = "DEPOSIT"
                objDataRow("CATEGORY") = "DEPOSIT"
                ' The date suffix is added after the 255-character cut, and UCase applies to
                ' the whole string. For example, "check" becomes "CHECK - PAID: " followed by
                ' today's date as MM/dd/yyyy, and the stored text can exceed 255 characters.
                objDataRow("DESCRIPTION") = UCase(Trim(Mid(strDESCR2, 1, 255)) & " - Paid: " & Format(Now, "MM/dd/yyyy"))
                objDataRow("COST") = 0
                objDataRow("DISC_RATE") = 0
                objDataRow("RET_PRICE") = Val(strPRICE)
                objDataRow("PRICE") = Val(strPRICE)
                ' As with CREDIT, the -1 quantity makes the deposit reduce the amount owed: a
                ' 50 deposit gives a total of -50.
                objDataRow("QTY") = -1
                objDataRow("RET_TOTAL_PRICE") = objDataRow("QTY") * objDataRow("RET_PRICE")
                objDataRow("TOTAL_PRICE") = objDataRow("QTY") * objDataRow("PRICE")
                Cart.Rows.Add(objDataRow)
                CALC_TOTALS()
            End If
            txtUPC_SCAN.SelectedIndex = -1
            txtUPC_SCAN.Text = ""
        ElseIf UCase(strUPC) = "MISC" Or UCase(strUPC) = "MISC2" Or UCase(strUPC) = "MISC3" Or UCase(strUPC) = "MISC4" Or UCase(strUPC) = "MISC5" Or UCase(strUPC) = "MISC6" Or UCase(strUPC) = "MISC7" Then
            strPRICE = InputBox("Please enter misc amount:", , "0.00")
            If strPRICE.Trim <> "" Then
                strDESCR2 = InputBox("Please enter misc description:")
            End If

            strMSG = ""
            If strPRICE.ToString.Trim = "" Then strMSG = "Must enter an amount"
            If strDESCR2.ToString.Trim = "" Then strMSG = "Must enter a description"

            If strMSG = "" Then
                objDataRow = Cart.NewRow
                objDataRow("PTYPE") = "Misc"
                objDataRow("UPC_SCAN") = UCase(strUPC)
                objDataRow("CATEGORY") = "MISC"
                objDataRow("DESCRIPTION") = Mid(strDESCR2, 1, 255)
                objDataRow("COST") = 0
                objDataRow("DISC_RATE") = 0
                objDataRow("RET_PRICE") = Val(strPRICE)
                objDataRow("PRICE") = Val(strPRICE)
                objDataRow("QTY") = 1
                objDataRow("RET_TOTAL_PRICE") = objDataRow("QTY") * objDataRow("RET_PRICE")
                objDataRow("TOTAL_PRICE") = objDataRow("QTY") * objDataRow("PRICE")
                Cart.Rows.Add(objDataRow)
                CALC_TOTALS()
            End If
            txtUPC_SCAN.SelectedIndex = -1
            txtUPC_SCAN.Text = ""
        Else
            ' This branch uses the textbox text, not strUPC, so any double quotes are still
            ' present. The GIFTCARD test ignores case but not surrounding spaces. Every other
            ' code is added with quantity 1.
            If UCase(txtUPC_SCAN.Text) <> "GIFTCARD" Then
                'ADD CART ITEM
                CART_ADDROW(txtUPC_SCAN.Text, 1)
            Else
                CART_ADDGIFTCARD(txtUPC_SCAN.Text)
                'GIFT CARD ADD
            End If

            ' Every branch ends by resetting and clearing the input, so the next scan always
            ' starts from an empty box.
            txtUPC_SCAN.SelectedIndex = -1
            txtUPC_SCAN.Text = ""
        End If

    End Sub
#End Region

End Class
