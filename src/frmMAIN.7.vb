Option Strict Off
Option Explicit On

Imports System.Data.OleDb
Imports VB = Microsoft.VisualBasic
Imports System.Data.SqlClient


Partial Public Class frmMAIN
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True when the sale is written or when the user declines a quote conversion, and
    ''' False on every validation failure, lock failure or logged database error; callers cannot
    ''' tell a declined conversion from a real save by the result alone.
    ''' </summary>
    Public Function SAVE_ORDER() As Boolean
        ' DECLARE VARIABLES ******************************************************
        Dim DA As OleDbDataAdapter = New OleDbDataAdapter("", "")
        Dim DASQL As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter("", "")
        Dim DR As DataRow
        Dim DT As DataTable = New DataTable
        Dim DT2 As DataTable = New DataTable
        ' Demo mode turns on whenever demoversion_key differs from the fixed literal, and it caps
        ' saved orders and customers further down.
        If demoversion_key <> "QWERTY" Then demoversion = True
        ' ************************************************************************
        Dim AA As String
        Dim BB As String
        ' SO_ID is a progress marker only: each stage sets it so LOG_ERROR entries and error boxes
        ' show how far the save got before failing.
        Dim SO_ID As Double
        Dim IDSTAMP As String
        Dim OBJ As Object
        Dim ON1 As Long 'ORDER ID
        ' NEW_CN_FLAG marks a customer inserted during this save, and NEW_ON_FLAG an order header
        ' inserted during this save.
        Dim NEW_CN_FLAG As Boolean
        Dim NEW_ON_FLAG As Boolean
        ' NOFLAG is set only when a quote is being converted into a new order, and it decides
        ' which date the header gets.
        Dim NOFLAG As Boolean

        Dim MYTOTAL As String
        Dim MYGIFTCERT As String
        Dim X As String
        Dim SQNO As Object

        SO_ID = 0 ' 8875

        ' The result starts False, so any plain Exit Function below reports failure.
        SAVE_ORDER = False
        If txtPAYTYPE.Text = "" Then
            MsgBox("Please enter a pay type", , "")
            SAVE_ORDER = False
            Exit Function

        End If
        ' Only a customer with both names blank is refused here; one missing name is caught later
        ' with a status-label message instead of a message box.
        If Trim(txtLASTNAME.Text) = "" And Trim(txtFIRSTNAME.Text) = "" Then
            MsgBox("Please select or enter a new customer.", , "")
            cmdSELCUST.Focus()
            SAVE_ORDER = False
            Exit Function
        End If
        ' Credit card sales must name one of the four listed card types in txtPAYTYPE2; any other
        ' text, including blank, stops the save.
        If txtPAYTYPE.Text = "Credit Card" Then
            Select Case txtPAYTYPE2.Text
                Case "American Express", "Master Card", "Visa", "Discover"
                Case Else
                    MsgBox("Please select a valid credit card type.", , "")
                    SAVE_ORDER = False
                    Exit Function
            End Select
        End If

        If Cart.Rows.Count = 0 Then
            MsgBox("Please enter some line items", , "")
            SAVE_ORDER = False
            Exit Function
        End If
        ' ******************************************************
        '  CHECKING GIFT CERT AMOUNT > 0
        If InStr(lblVOIDED.Text.Trim, "VOID") > 0 Then MsgBox("Once a sales order has been voided, it cannot be resaved!", , "") : Return False
        ' ******************************************************
        MYTOTAL = lblTOTAL.Text
        ' Converts accounting-style text to a plain number, e.g. "($1,234.50)" becomes "-1234.50",
        ' which Val then reads as -1234.5.
        MYTOTAL = Replace(MYTOTAL, "(", "-")
        MYTOTAL = Replace(MYTOTAL, ")", "")
        MYTOTAL = Replace(MYTOTAL, "$", "")
        MYTOTAL = Replace(MYTOTAL, ",", "")
        MYGIFTCERT = Replace(lblGIFTCERT.Text, "$", "")
        MYGIFTCERT = Replace(MYGIFTCERT, ",", "")
        ' Refuses a gift card amount above the sale total plus the gift certificate label, e.g.
        ' total 20 and label 30 allow at most 50, so 60 is rejected; a zero amount skips the
        ' check.
        If (CDbl(txtGIFT_CERT_AMT.Text) > 0 And (CDbl(txtGIFT_CERT_AMT.Text) > Val(MYTOTAL) + Val(MYGIFTCERT))) Then
            MsgBox("Cannot save!  The gift card amount is greater than the amount of the sale order")
            SAVE_ORDER = False
            Exit Function
        End If

        ' A gift certificate pay type is only accepted when the certificate brings the total to
        ' exactly 0.
        If txtPAYTYPE.Text = "Gift Certificate" Then
            If CDbl(lblTOTAL.Text) <> 0 Then
                MsgBox("Cannot save a sale/order with a pay type as gift certificate unless you enter the full gift certficate amount that brings the total to 0", , "")
                SAVE_ORDER = False
                Exit Function
            End If
        End If


        '********** STEP #1 CHECK GLOBAL VARIABLES *****************************************************************
        ' **********************************************************************************************************

        NOFLAG = False

        ' A new order with a quote number above 0 means a quote conversion; declining it clears
        ' g_changed_quote and returns True without writing anything.
        If lblORDER_NO.Text = "*NEW*" And CLng(lblQUOTE_NO.Text) > 0 Then
            AA = "Are you sure you want to convert this Quote to an Order?"
            If g_main_wording = True Then AA = "Are you sure you want to convert this invoice to an sale?"
            If MsgBox(AA, MsgBoxStyle.YesNo, "Confirm") <> MsgBoxResult.Yes Then
                g_changed_quote = False
                SAVE_ORDER = True
                Exit Function
            End If
            ' WAS_QUOTE_CONVERTED yields the order number an earlier conversion produced, and a
            ' value above 0 blocks a second conversion of the same quote.
            OBJ = WAS_QUOTE_CONVERTED(CInt(lblQUOTE_NO.Text))
            If (OBJ > 0) Then
                AA = "You have already converted this quote to order #" & OBJ & ".  You must void the converted order first!"
                If g_main_wording = True Then AA = "You have already converted this invoice to sale #" & OBJ & ".  You must void the converted sale first!"
                MsgBox(AA, MsgBoxStyle.OkOnly, "")
                SAVE_ORDER = False
                Exit Function
            End If
            NOFLAG = True
        End If

        ' All database work runs inside this Try; the outer Catch releases the SAVE_ORDER lock,
        ' logs and shows the message.
        Try


            Dim tref As String, tstamp As String
            Dim xstring As String
            Dim lcustid As Long
            Dim sam As Date

            SO_ID = 1
            ' The new GUID is a one-off marker written into a placeholder row, so that exact row
            ' can be found again after the insert.
            tref = System.Guid.NewGuid.ToString

            SO_ID = 2
            ' The stamp is the current time as twelve digits (yyMMddHHmmss) followed by
            ' g_eventcode; tstamp keeps this value for new detail lines.
            IDSTAMP = Mid(Format(Now, "yyMMddHHmmss"), 1, 12) + g_eventcode
            tstamp = IDSTAMP


            '********** STEP #2 CHECK FOR BLANK FIELDS *****************************************************************
            ' THIS WILL STOP US FROM CREATING A QUOTE
            ' **********************************************************************************************************
            SO_ID = 3
            lblSTATUS.Text = ""
            ' Unlike the earlier check, either name being blank stops the save; the exit comes
            ' before FLOCK, so no unlock is needed.
            If txtFIRSTNAME.Text = "" Or txtLASTNAME.Text = "" Then
                lblSTATUS.Text = "**** You must enter both a First Name and a Last Name ****"
                SAVE_ORDER = False
                Exit Function
            End If
            '********** STEP #2.5 GET CURRENT USER (AFFILIATE) *********************************************************
            AA = lbluserid.Text
            BB = lblusername.Text

            ' From here on every exit path must call UNLOCK("SAVE_ORDER"), because FLOCK has taken
            ' the named lock.
            If FLOCK("SAVE_ORDER") = False Then Exit Function
            If demoversion Then
                X = "select top 10 * from pos_orders"
                ' SQL_DATATABLE returns the row count, and TOP 10 caps it at 10, so the test means
                ' the table already holds ten orders; it runs on every save, including updates.
                If SQL_DATATABLE(DT2, X, usedb, "") >= 10 Then
                    MsgBox("This demo version only allows you to save up to a maximum of 10 new sales orders.", , "POS Pro Shop Demo")
                    UNLOCK("SAVE_ORDER")
                    SAVE_ORDER = False
                    Exit Function
                End If
            End If
            '************************************************************************
            NEW_CN_FLAG = False
            ' A customer ID of -1 marks a customer that has not been saved yet.
            If CDbl(lblCUSTOMER_ID.Text) * 1 = -1 Then
                If demoversion Then
                    X = "select top 5 * from pos_customers"
                    If SQL_DATATABLE(DT2, X, usedb, "") >= 5 Then
                        MsgBox("This demo version only allows you to save up to a maximum of 5 new customers.", , "POS Pro Shop Demo")
                        UNLOCK("SAVE_ORDER")
                        SAVE_ORDER = False
                        Exit Function
                    End If
                End If

                ' The -2 filter loads the customer columns so a blank row can be added with a
                ' fresh TABLE_ID.
                SQL_DATATABLE(DT, "SELECT TABLE_ID,CUST_LASTNAME,CUSTOMER_ID FROM POS_CUSTOMERS WHERE CUSTOMER_ID=-2", usedb, SO_ID) 'NEW .831

                '*** GET A NEW CUSTOMER ID

                DR = DT.NewRow
                DR.Item("TABLE_ID") = SQL_GET_NEWID("POS_CUSTOMERS", "TABLE_ID", usedb, "SaveOrderCustGetNewId")
                DR.Item("CUST_LASTNAME") = tref
                ' The placeholder row carries CUSTOMER_ID -1 and the GUID as last name; both are
                ' overwritten with real values once the row is read back.
                DR.Item("CUSTOMER_ID") = -1 'NEW
                DT.Rows.Add(DR)
                SQL_DATAUPDATE(DT, "SELECT TABLE_ID,CUST_LASTNAME,CUSTOMER_ID FROM POS_CUSTOMERS WHERE CUSTOMER_ID=-2", usedb, "SaveOrder-UpdateCustNewId")
                NEW_CN_FLAG = True

            End If

            If CDbl(lblCUSTOMER_ID.Text) * 1 = -1 Then
                ' A new customer is found again by the -1 ID together with this save's GUID, so
                ' rows left by other saves with -1 are not picked up.
                xstring = "SELECT * FROM POS_CUSTOMERS WHERE CUSTOMER_ID=-1 AND CUST_LASTNAME='" & tref & "'"
            Else
                xstring = "SELECT * FROM POS_CUSTOMERS WHERE CUSTOMER_ID=" & lblCUSTOMER_ID.Text
            End If

            ' No matching customer row means the insert or the ID is bad; the save is logged and
            ' abandoned with the result still False.
            If SQL_DATATABLE(DT, xstring, usedb, SO_ID) = 0 Then
                sam = Now()
                LOG_ERROR(sam.ToString + " Error Saving Customer " & SO_ID)
                UNLOCK("SAVE_ORDER")
                Exit Function
            End If

            DR = DT.Rows(0)
            lcustid = CLng(DR.Item("TABLE_ID"))
            SO_ID = 10
            ' CUSTOMER_ID is always forced to equal TABLE_ID, which turns a new placeholder into a
            ' real customer and keeps existing ones consistent.
            DR.Item("CUSTOMER_ID") = lcustid
            DR.Item("CUST_FIRSTNAME") = txtFIRSTNAME.Text
            DR.Item("CUST_LASTNAME") = txtLASTNAME.Text
            DR.Item("CUST_ADDRESS") = txtADDRESS.Text
            DR.Item("CUST_CITY") = txtCITY.Text
            DR.Item("CUST_STATE") = txtSTATE.Text
            DR.Item("CUST_ZIP") = txtZIP.Text
            DR.Item("CUST_PHONE") = txtPHONE.Text
            DR.Item("CUST_EMAIL") = txtEMAIL.Text
            If chkCUST_DISCOUNT.Checked = True Then
                DR.Item("CUST_DISCOUNT") = "Y"
            Else
                DR.Item("CUST_DISCOUNT") = "N"
            End If
            DR.Item("AFFILIATE_ID") = lbluserid.Text
            DR.Item("AFFILIATE_NAME") = lblusername.Text
            DR.Item("PAY_TYPE") = txtPAYTYPE.Text
            DR.Item("PAY_TYPE2") = txtPAYTYPE2.Text
            DR.Item("PAY_TYPE_DETAILS") = txtPAY_TYPE_DETAILS.Text
            DR.Item("EXP_DATE") = txtEXP_DATE.Text
            DR.Item("TAX_EXEMPT") = IIf(chkTAX_EXEMPT.Checked = True, "Y", "N")
            DR.Item("TAX_EXEMPT_NO") = txtTAX_EXEMPT_NO.Text
            If NEW_CN_FLAG = True Then
                ' AKMPROSHOP_ID is written only for customers created in this save.
                DR.Item("AKMPROSHOP_ID") = txtAKMPROSHOP_ID.Text
            End If

            ' *************************************************************************************************************************
            '                                              UPDATE CUSTOMER TABLE 
            ' *************************************************************************************************************************
            SO_ID = 11
            ' SQL_DATAUPDATE returns -1 on failure, and the save then stops before any order data
            ' is written.
            If SQL_DATAUPDATE(DT, xstring, usedb, "SaveOrder-SaveCustomer") = -1 Then LOG_ERROR("Error Saving Customer at Line #:" & SO_ID) : UNLOCK("SAVE_ORDER") : Exit Function
            ' A txtAKMPROSHOP_ID of -1 sends the customer to RENVIREL_INSERT_CUSTOMER along with
            ' the local customer ID; any other value goes to RENVIREL_UPDATE_CUSTOMER.
            If CDbl(txtAKMPROSHOP_ID.Text) * 1 <> -1 Then
                RENVIREL_UPDATE_CUSTOMER(CLng(txtAKMPROSHOP_ID.Text), txtLASTNAME.Text, txtFIRSTNAME.Text, txtADDRESS.Text, txtCITY.Text, txtSTATE.Text, txtZIP.Text, txtPHONE.Text, txtEMAIL.Text)
            Else
                RENVIREL_INSERT_CUSTOMER(CLng(txtAKMPROSHOP_ID.Text), txtLASTNAME.Text, txtFIRSTNAME.Text, txtADDRESS.Text, txtCITY.Text, txtSTATE.Text, txtZIP.Text, txtPHONE.Text, txtEMAIL.Text, lcustid)
            End If
            ' *************************************************************************************************************************
            '                                              UPDATE ORDER TABLE HEADER PIECE!
            ' *************************************************************************************************************************
            ' IF WE ARE CREATING AN ORDER (AS OPPOSED TO AN ORDER) THEN WE USE *NEW* AS THE ORDER_NO FLAG
            SO_ID = 12
            NEW_ON_FLAG = False
            ' New orders use the same placeholder pattern as customers: a blank row with ORDER_NO
            ' -1 and the GUID stored in AFFILIATE_NAME.
            If lblORDER_NO.Text.ToUpper = "*NEW*" Then
                NEW_ON_FLAG = True
                SQL_DATATABLE(DT, "SELECT TABLE_ID,AFFILIATE_NAME,ORDER_NO FROM POS_ORDERS WHERE ORDER_NO=-2", usedb, "SaveOrder-AddBlankRowOrder") 'NEW .831
                '*** GET A NEW ORDER NO 
                DR = DT.NewRow
                DR.Item("TABLE_ID") = SQL_GET_NEWID("POS_ORDERS", "TABLE_ID", usedb, "SaveOrder-GetNewIdOrder")

                DR.Item("AFFILIATE_NAME") = tref
                DR.Item("ORDER_NO") = -1 'NEW
                DT.Rows.Add(DR)
                If SQL_DATAUPDATE(DT, "SELECT TABLE_ID,AFFILIATE_NAME,ORDER_NO FROM POS_ORDERS WHERE ORDER_NO=-2", usedb, "SaveOrder-SaveNewIdOrder") = -1 Then
                    sam = Now()
                    LOG_ERROR(sam.ToString + "  Error Saving Order at Line #:" & SO_ID)
                    UNLOCK("SAVE_ORDER")
                    Exit Function
                End If

            End If


            ' CALC_TOTALS is called before the total labels are copied into the header below.
            CALC_TOTALS()


            If lblORDER_NO.Text.ToUpper = "*NEW*" Then

                xstring = "SELECT * FROM POS_ORDERS WHERE ORDER_NO=-1 AND AFFILIATE_NAME='" & tref & "'"
            Else
                xstring = "SELECT * FROM POS_ORDERS WHERE ORDER_NO=" & lblORDER_NO.Text
            End If


            ' Zero rows means the placeholder or the existing order number was not found, so the
            ' save is logged and abandoned.
            If SQL_DATATABLE(DT, xstring, usedb, SO_ID) <= 0 Then
                sam = Now()
                LOG_ERROR(sam.ToString + " Error Saving Sales Order Line #: " & SO_ID)
                UNLOCK("SAVE_ORDER")
                Exit Function
            End If

            DR = DT.Rows(0)

            ON1 = CLng(DR.Item("TABLE_ID"))
            ' ORDER_NO is always set to the row's TABLE_ID, which replaces the -1 placeholder on
            ' new orders.
            DR.Item("ORDER_NO") = ON1 ' MAKE SURE order_no.match table_id on orders


            ' Only a new order receives this save's stamp; an existing order keeps the stamp it
            ' already has.
            If NEW_ON_FLAG = True Then DR.Item("ORDER_NO_STAMP") = IDSTAMP

            SO_ID = 17


            ' IDSTAMP is then reloaded from the header, so it holds the order's stored stamp
            ' rather than this save's one.
            IDSTAMP = FN(DR.Item("ORDER_NO_STAMP")).Trim
            ' *************************************************************************************************************************
            '                                              UPDATE ORDER TABLE HEADER PIECE!
            ' *************************************************************************************************************************

            DR.Item("CUSTOMER_ID") = lcustid
            ' Ordinary saves keep the date shown on the form; a quote conversion takes today's
            ' date unless g_savedate_flag asks to keep the form's date.
            If NOFLAG = False Then
                DR.Item("ORDER_DATE") = CDate(lblORDER_DATE.Text) ' RDATE
            Else
                If g_savedate_flag = False Then
                    lblORDER_DATE.Text = Format(Now, "M/d/yyyy")
                    DR.Item("ORDER_DATE") = CDate(lblORDER_DATE.Text)
                Else
                    DR.Item("ORDER_DATE") = CDate(lblORDER_DATE.Text)
                End If

            End If


            If chkCUST_DISCOUNT.Checked = True Then
                DR.Item("CUST_DISCOUNT") = "Y"
            Else
                DR.Item("CUST_DISCOUNT") = "N"
            End If
            DR.Item("ORDER_STATUS") = "" ' RASTATUS

            DR.Item("SOURCE_ID") = lblSource_Id.Text
            DR.Item("STORE_CODE") = txtSTORE_NAME.Text 'RESHIPTO
            ' AA and BB were captured from the user labels before the lock was taken.
            DR.Item("AFFILIATE_ID") = AA
            DR.Item("AFFILIATE_NAME") = BB
            DR.Item("GIFT_CERT_NO") = txtGIFT_CERT_NO.Text
            DR.Item("GIFT_CERT_AMT") = txtGIFT_CERT_AMT.Text
            DR.Item("SHIPPING_FEE") = CDbl(txtSHIPPING_FEE.Text)
            DR.Item("SUBTOTAL") = CDbl(lblSUBTOTAL.Text)
            DR.Item("SHIPPING") = CDbl(lblSHIPPING.Text)
            DR.Item("TAX") = CDbl(lblTAX.Text)
            DR.Item("TAX_RATE") = ltaxrate
            DR.Item("DISCOUNT") = CDbl(lblDISCOUNT.Text)
            DR.Item("DISCOUNT_RATE") = CDbl(txtDISCOUNT_RATE.Text)
            DR.Item("TOTAL") = CDbl(lblTOTAL.Text)
            DR.Item("TOTAL_DUE") = CDbl(lblTOTAL_DUE.Text)
            DR.Item("PAY_TYPE") = txtPAYTYPE.Text
            DR.Item("PAY_TYPE2") = txtPAYTYPE2.Text
            DR.Item("PAY_TYPE_DETAILS") = txtPAY_TYPE_DETAILS.Text
            DR.Item("EXP_DATE") = txtEXP_DATE.Text
            DR.Item("TAX_EXEMPT") = IIf(chkTAX_EXEMPT.Checked = True, "Y", "N")
            DR.Item("TAX_EXEMPT_NO") = txtTAX_EXEMPT_NO.Text
            DR.Item("TAX_EXEMPT_SERVICE") = lblTAX_EXEMPT_SERVICE.Text
            DR.Item("TAX_EXEMPT_MISC") = lblTAX_EXEMPT_MISC.Text
            DR.Item("DELIVERY_CATEGORY") = lblDELIVERY_CATEGORY.Text
            ' Non-invoiced sales are always paid in full; invoiced ones count as paid only when
            ' total due is 0.01 or less, e.g. 0.005 gives "Y" and 12.50 gives "N".
            DR.Item("PAID_IN_FULL") = "N"
            If txtPAYTYPE.Text <> "Invoiced" Then DR.Item("PAID_IN_FULL") = "Y"
            If txtPAYTYPE.Text = "Invoiced" And CDbl(lblTOTAL_DUE.Text) * 1 <= 0.01 Then DR.Item("PAID_IN_FULL") = "Y"

            '************************************************** SAVE ORDER MAIN TABLE RECORD
            SO_ID = 18
            If SQL_DATAUPDATE(DT, xstring, usedb, SO_ID) = -1 Then
                sam = Now()
                LOG_ERROR(sam.ToString + " Error saving Order at line " & SO_ID)
                UNLOCK("SAVE_ORDER")
                Exit Function
            End If

            SO_ID = 19
            ' The label switches from *NEW* to the real number as soon as the header is saved.
            lblORDER_NO.Text = ON1
            SQNO = -1
            SQL_DATATABLE(DT, "SELECT * FROM POS_ORDERS_DETAIL WHERE ORDER_NO=" & ON1, usedb, SO_ID)

            ' ********************************************************************************************************
            DT = Cart.Copy

            SO_ID = 20

            ' *******************************************************************************************************
            ' ********** PROCESS GIFT CARDS/CERTIFICATES -- NEW CODE (03/30/08)  ************************************

            GIFTCARD_CHECK_ORDER(lcustid, ON1)

            If Trim(txtGIFT_CERT_NO.Text) <> "" Then
                ' A gift certificate number on the form is adjusted with mode "R" for the amount
                ' on the form.
                GIFTCARD_ADJUST(lcustid, Trim(txtGIFT_CERT_NO.Text), CDbl(txtGIFT_CERT_AMT.Text), "R", ON1, 0)
            End If
            '********************************************************************************************************
            For Each DR In DT.Rows
                If DR.RowState <> DataRowState.Deleted Then
                    DR.Item("PTYPE") = VB.UCase(DR.Item("PTYPE"))

                    ' Cart lines scanned as GIFTCARD use their DESCRIPTION as the card number and
                    ' RET_PRICE as the amount, adjusted with mode "A".
                    If DR.Item("UPC_SCAN") = "GIFTCARD" Then 'reclaim the gift card amount
                        GIFTCARD_ADJUST(lcustid, CStr(DR.Item("DESCRIPTION")), CDbl(DR.Item("RET_PRICE")), "A", ON1, 0)
                    End If
                End If
            Next
            ' ********************************************************************************************************



            SQNO = SQL_GET_NEWID("POS_ORDERS_DETAIL", "TABLE_ID", usedb, SO_ID)
            For Each DR In DT.Rows
                If DR.RowState <> DataRowState.Deleted Then

                    If DR.RowState = DataRowState.Added Then
                        DR.Item("TABLE_ID") = SQNO
                        SQNO += 1
                    End If


                    If IsDBNull(DR.Item("TROUBLE_TICKET_DET_ID")) = True Then
                        DR.Item("TROUBLE_TICKET_DET_ID") = -1 ' can't be null
                    End If
                    ' Every live line is tied to this order number, which covers cart lines
                    ' created before the order had one.
                    If IsDBNull(DR.Item("ORDER_NO")) = True Then
                        DR.Item("ORDER_NO") = ON1
                    Else
                        If DR.Item("ORDER_NO") <> ON1 Then DR.Item("ORDER_NO") = ON1
                    End If

                    ' STAMP ONLY NEW LINES
                    If IDSTAMP.Trim <> "" Then
                        ' Only lines added in this save get tstamp, so earlier lines keep the
                        ' stamp they were saved with.
                        If DR.RowState = DataRowState.Added Then DR.Item("ORDER_NO_STAMP") = tstamp
                    End If

                End If
            Next

            SO_ID = 21
            ' A failed detail save is logged, the lock is released and the save is abandoned
            ' with the result still False.
            If SQL_DATAUPDATE(DT, "SELECT * FROM POS_ORDERS_DETAIL WHERE ORDER_NO=" & ON1, usedb, SO_ID) = -1 Then
                LOG_ERROR("err saving detail Line #: " & SO_ID)
                UNLOCK("SAVE_ORDER")
                Exit Function
            End If

            ' The lock is released before the message boxes, so other saves are not held up while
            ' the user reads them.
            UNLOCK("SAVE_ORDER")

            If NEW_ON_FLAG = True Then
                MsgBox("New Sale Order " & ON1 & " Saved!", , "POS Pro Shop")
            Else
                MsgBox("Sale Order " & ON1 & " Updated!", , "POS Pro Shop")
            End If
            g_changed = False
            SO_ID = 22
            lblORDER_NO.Text = ON1 ' ASSIGN THE ORDER NO TO THE INVOICE NO BOX

            SO_ID = 23 'GO TO RESUMED INVOICE

            Try

                ' NEW_ORDER is called with the saved number, and the result becomes True only if
                ' that call does not throw; an exception there is shown but not logged.
                NEW_ORDER(ON1)
                SAVE_ORDER = True

            Catch ex As Exception

                MsgBox(ex.Message & " Line #: " & SO_ID, MsgBoxStyle.OkOnly, "ERROR: PLEASE TAKE NOTE")
            End Try

        Catch ex As System.Exception
            ' Releases the lock taken by FLOCK so a failed save does not leave it held.
            UNLOCK("SAVE_ORDER")
            LOG_ERROR(Now.ToString + " " + ex.Message + " at line #" & SO_ID)
            MsgBox(ex.Message & " Line #: " & SO_ID, MsgBoxStyle.OkOnly, "ERROR: PLEASE TAKE NOTE")
        End Try


    End Function
End Class
