Imports System.Drawing.Drawing2D
Imports System.ComponentModel
Imports System.Data.SqlClient
Imports System.Runtime.CompilerServices
Imports System.Drawing.Printing
Imports System.Drawing.Color
Imports System.Drawing.Font

Partial Public Class frmMAIN
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' Construction runs the base Form constructor first, then InitializeComponent, which creates
    ''' the controls and assigns the WithEvents fields. Until that call returns those fields are
    ''' Nothing, so any setup that touches a control has to come after it. Assigning a WithEvents
    ''' field also attaches every method that names it in a Handles clause.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is True only on an explicit Dispose call, not when the finalizer runs, so the
        ' managed objects held in components are released only on that path. components stays
        ' Nothing when no component was placed in it, which is why it is checked before use.
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' MyBase.Dispose runs whether disposing is True or False, so the Form always gets to free
        ' its window handle and its child controls.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' DataGrid is the older Windows Forms grid. Its column layout comes from DataGridTableStyle
    ''' objects such as tblCART, and a style applies only when its MappingName equals the name of
    ''' the bound list.
    ''' </summary>
    Friend WithEvents DataGrid1 As System.Windows.Forms.DataGrid
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' MainMenu and MenuItem are the older menu classes. A MenuItem raises Click, and Popup when it
    ''' has sub-items, and its handlers bind through these WithEvents fields.
    ''' </summary>
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents txtFIRSTNAME As System.Windows.Forms.TextBox
    Friend WithEvents txtLASTNAME As System.Windows.Forms.TextBox
#End Region

    ''' <summary>
    ''' Fields declared with Dim at class level are Private to frmMAIN and live as long as the form,
    ''' so their values carry across events.
    ''' </summary>
    Dim beginform As Boolean
    ''' <summary>
    ''' Cart and affil are declared without New, so both are Nothing until some code assigns a
    ''' table; reading their Rows or Columns before that throws a NullReferenceException.
    ''' </summary>
    Dim WithEvents Cart As DataTable
    Dim affil As DataTable
    ''' <summary>
    ''' The four lookup tables declared here exist from construction, but each starts with no
    ''' columns and no rows until something defines or loads them.
    ''' </summary>
    Dim dtCategory As New DataTable
    Dim dtSources As New DataTable
    Dim dtStores As New DataTable
    Dim dtUsers As New DataTable

    ''' <summary>
    ''' Long is a 64-bit integer, so any Integer row index stored here widens without loss.
    ''' </summary>
    Dim old_current_row As Long

    ''' <summary>
    ''' Boolean fields default to False, so this flag and the other Boolean fields below all start
    ''' cleared on a new form.
    ''' </summary>
    Dim flag_cartrowchange As Boolean

    ''' <summary>
    ''' Being fields, p_pagenum, p_printcartpos and the p_print fields below keep their values
    ''' between calls. PrintDocument raises PrintPage once per page, so any paging state that must
    ''' survive from one page to the next has to be held at this level rather than in locals.
    ''' </summary>
    Dim p_pagenum As Long  'page
    Dim p_printcartpos As Long

    'Printing Variables
    Dim p_printcurpage As Long
    ''' <summary>
    ''' These counters start at 0 on a new form. A later print or preview on the same form starts
    ''' from whatever values the last run left, unless they are reset first.
    ''' </summary>
    Dim p_printmaxpage As Long

    'tax
    Dim ltaxrate As Double

    'Keep track of pending changes
    Dim g_changed As Boolean
    ''' <summary>
    ''' g_changed and g_changed_quote are independent flags: setting one leaves the other untouched,
    ''' and both are False at construction.
    ''' </summary>
    Dim g_changed_quote As Boolean

    Dim g_updown As Boolean


    'Cust Discount
    Dim g_cust_discount As Boolean
    ''' <summary>
    ''' The WithEvents fields from here on are Friend, so other code in the same assembly can reach
    ''' these controls directly, not only this form.
    ''' </summary>
    Friend WithEvents lblTOTAL As System.Windows.Forms.Label
    Friend WithEvents lblORDER_DATE As System.Windows.Forms.Label
    Friend WithEvents lblDISCOUNT As System.Windows.Forms.Label
    Friend WithEvents txtGIFT_CERT_AMT As System.Windows.Forms.TextBox
    Friend WithEvents txtGIFT_CERT_NO As System.Windows.Forms.TextBox
    Friend WithEvents lblTAX As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    ''' <summary>
    ''' CheckBox raises CheckedChanged when code sets Checked as well as on a click. Handlers for
    ''' this box, chkPaidInFull and chkTAX_EXEMPT therefore also run while values are loaded
    ''' programmatically.
    ''' </summary>
    Friend WithEvents chkCUST_DISCOUNT As System.Windows.Forms.CheckBox
    Friend WithEvents txtAKMPROSHOP_ID As System.Windows.Forms.TextBox
    Friend WithEvents txtEMAIL As System.Windows.Forms.TextBox
    Friend WithEvents txtPHONE As System.Windows.Forms.TextBox
    Friend WithEvents txtADDRESS As System.Windows.Forms.TextBox
    Friend WithEvents lblCUSTOMER_ID As System.Windows.Forms.Label
    Friend WithEvents lblSTATUS As System.Windows.Forms.Label

    Friend WithEvents lblSUBTOTAL As System.Windows.Forms.Label
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog

    Friend WithEvents txtZIP As System.Windows.Forms.TextBox
    Friend WithEvents lblcapDISCOUNT As System.Windows.Forms.Label
    Friend WithEvents txtSTATE As System.Windows.Forms.TextBox
    Friend WithEvents lblcapTOTAL As System.Windows.Forms.Label
    Friend WithEvents lblcapTAX As System.Windows.Forms.Label
    Friend WithEvents lblcapSUBTOTAL As System.Windows.Forms.Label
    ''' <summary>
    ''' tblCART holds the column styles declared next. Each DataGridTextBoxColumn binds to a source
    ''' column through its own MappingName, so renaming a source column without updating the
    ''' matching style leaves that grid column empty.
    ''' </summary>
    Friend WithEvents tblCART As System.Windows.Forms.DataGridTableStyle
    Friend WithEvents colUPC_SCAN As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents colQTY As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents colDESCRIPTION As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents colUNIT_PRICE As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents colTOTAL As System.Windows.Forms.DataGridTextBoxColumn
    ''' <summary>
    ''' Several fields with a txt prefix are ComboBox controls, not TextBoxes: txtPAYTYPE,
    ''' txtPAYTYPE2, txtUPC_SCAN, txtSource_Name and txtSTORE_NAME. When the user types, their Text
    ''' can differ from SelectedItem.
    ''' </summary>
    Friend WithEvents txtPAYTYPE As System.Windows.Forms.ComboBox
    Friend WithEvents cmdSAVE_ORDER As System.Windows.Forms.Button
    Friend WithEvents cmdNEW_ORDER As System.Windows.Forms.Button
    Friend WithEvents txtPAY_TYPE_DETAILS As System.Windows.Forms.TextBox
    Friend WithEvents txtEXP_DATE As System.Windows.Forms.TextBox
    Friend WithEvents mnuGETORDER As System.Windows.Forms.MenuItem
    Friend WithEvents lblORDER_NO As System.Windows.Forms.Label
    Friend WithEvents mnuSAVE As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSETUPDB As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' colREMOVE is a DataGridTextBoxColumn like the column styles above, so it renders its bound
    ''' value as editable text.
    ''' </summary>
    Friend WithEvents colREMOVE As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents mnuPRINT As System.Windows.Forms.MenuItem
    Friend WithEvents lblcappaynotes As System.Windows.Forms.Label
    Friend WithEvents lblcapPAYTYPE As System.Windows.Forms.Label
    Friend WithEvents lblcapORDER_NO As System.Windows.Forms.Label
    Friend WithEvents lblcap_ORDER_DATE As System.Windows.Forms.Label
    Friend WithEvents lblcapAFFILIATE As System.Windows.Forms.Label
    Friend WithEvents lblcapEXP_DATE As System.Windows.Forms.Label
    Friend WithEvents lblcapUPC_SCAN As System.Windows.Forms.Label
    Friend WithEvents lblcapGIFT_CERT_AMOUNT As System.Windows.Forms.Label
    Friend WithEvents lblcapGIFT_CERT_NO As System.Windows.Forms.Label
    Friend WithEvents mnuABOUT As System.Windows.Forms.MenuItem
    Friend WithEvents cmdALI As System.Windows.Forms.Button
    Friend WithEvents cmdSELCUST As System.Windows.Forms.Button
    ''' <summary>
    ''' PrintDocument1 raises BeginPrint, then raises PrintPage repeatedly for as long as the
    ''' handler sets HasMorePages to True, then raises EndPrint. PrintPreviewDialog1 and
    ''' PrintDialog1 drive that same document when their Document property points at it. A preview
    ''' therefore runs the whole page sequence, and printing runs it again.
    ''' </summary>
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents mnuPRINTPREV As System.Windows.Forms.MenuItem
    Friend WithEvents lblDELIVERY_CATEGORY As System.Windows.Forms.Label
    Friend WithEvents lblTAX_EXEMPT_MISC As System.Windows.Forms.Label
    Friend WithEvents lblTAX_EXEMPT_SERVICE As System.Windows.Forms.Label

    Friend WithEvents chkPaidInFull As System.Windows.Forms.CheckBox
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents mnuBackupDatabase As System.Windows.Forms.MenuItem
    Friend WithEvents lblemail As System.Windows.Forms.Label
    Friend WithEvents lblphone As System.Windows.Forms.Label
    Friend WithEvents lblzip As System.Windows.Forms.Label
    Friend WithEvents lblstate As System.Windows.Forms.Label
    Friend WithEvents lblcity As System.Windows.Forms.Label
    Friend WithEvents lbladdress As System.Windows.Forms.Label
    Friend WithEvents lblfirstname As System.Windows.Forms.Label
    Friend WithEvents lblLastName As System.Windows.Forms.Label
    Friend WithEvents imgBlueLine As System.Windows.Forms.Label
    Friend WithEvents mnubarSetup As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEditProductInventory As System.Windows.Forms.MenuItem
    Friend WithEvents cmdSelDate As System.Windows.Forms.Button
    ''' <summary>
    ''' MonthCalendar1 reports its selection as a range through SelectionStart and SelectionEnd, not
    ''' as a single date.
    ''' </summary>
    Friend WithEvents MonthCalendar1 As System.Windows.Forms.MonthCalendar
    Friend WithEvents txtSTORE_NAME As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' lblSTORE_ID and lblSource_Id are Labels, so any id they carry is held as display text and
    ''' has to be parsed before numeric use.
    ''' </summary>
    Friend WithEvents lblSTORE_ID As System.Windows.Forms.Label
    Friend WithEvents lblSource_Id As System.Windows.Forms.Label
    Friend WithEvents txtCITY As System.Windows.Forms.TextBox
    Friend WithEvents lblcopyright As System.Windows.Forms.Label
    Friend WithEvents cmdAddStore As System.Windows.Forms.Button

End Class
