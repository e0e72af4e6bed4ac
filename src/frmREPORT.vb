Option Strict Off
Option Explicit On
Imports System.data.sqlclient
Imports system.drawing.design
Partial Public Class frmREPORT
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "
    ''' <summary>
    ''' InitializeComponent runs only after the base Form constructor has finished, so the form
    ''' already exists when its controls are set up.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Dispose releases the designer's components container only when disposing is True, which
    ''' means it was called from code and not from a finalizer. The Nothing check covers a form that
    ''' never created that container.
    ''' </summary>
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        ' The base call runs in both cases, and it runs last, so the form's own resources are
        ' released after its components.
        MyBase.Dispose(disposing)
    End Sub


    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because these controls are declared WithEvents, any handler with a Handles clause naming
    ''' them is attached as soon as the field is assigned.
    ''' </summary>
    Friend WithEvents cmdPREVIEW As System.Windows.Forms.Button
    Friend WithEvents cmdPRINT As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    ''' <summary>
    ''' dtSELDATE and dtSELDATEEND are two separate pickers. Neither field makes the start date come
    ''' before the end date.
    ''' </summary>
    Friend WithEvents dtSELDATE As System.Windows.Forms.DateTimePicker
    Friend WithEvents cmdCLOSE As System.Windows.Forms.Button
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dtSELDATEEND As System.Windows.Forms.DateTimePicker
    ''' <summary>
    ''' Each report has its own PrintDocument. The report printed is the one whose PrintPage handler
    ''' runs, so the preview and print buttons must pass the matching document.
    ''' </summary>
    Friend WithEvents pdEOD_ORDERTOTALS As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents panelBUTTONS As System.Windows.Forms.Panel
    Friend WithEvents panelINV As System.Windows.Forms.Panel
    Friend WithEvents lblREPNAME As System.Windows.Forms.Label
    Friend WithEvents lblUPCSCAN As System.Windows.Forms.Label
    Friend WithEvents chkSpecificItem As System.Windows.Forms.CheckBox
    Friend WithEvents chkSold As System.Windows.Forms.CheckBox
    Friend WithEvents chkAllDates As System.Windows.Forms.CheckBox
    Friend WithEvents chkReceived As System.Windows.Forms.CheckBox
    Friend WithEvents chkManuf As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' cboUSERID and chkUSERS are separate controls, so the user list can hold a selection while
    ''' its checkbox is cleared.
    ''' </summary>
    Friend WithEvents cboUSERID As System.Windows.Forms.ComboBox
    Friend WithEvents chkUSERS As System.Windows.Forms.CheckBox
    Friend WithEvents pdINVENTORY As System.Drawing.Printing.PrintDocument
    Friend WithEvents optNewItem As System.Windows.Forms.RadioButton
    Friend WithEvents optTrans As System.Windows.Forms.RadioButton
    Friend WithEvents lblstatus As System.Windows.Forms.Label
    Friend WithEvents optServices As System.Windows.Forms.RadioButton
    Friend WithEvents chkCategory As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' A CheckedListBox keeps its checked items apart from its selected item. Any filter built from
    ''' these lists has to read CheckedItems.
    ''' </summary>
    Friend WithEvents lstManuf As System.Windows.Forms.CheckedListBox
    Friend WithEvents lstCategory As System.Windows.Forms.CheckedListBox
    Friend WithEvents cmdmall As System.Windows.Forms.Button
    Friend WithEvents cmdcclear As System.Windows.Forms.Button
    Friend WithEvents cmdcall As System.Windows.Forms.Button
    Friend WithEvents cmdmclear As System.Windows.Forms.Button
    Friend WithEvents chkFilterCustomer As System.Windows.Forms.CheckBox
    Friend WithEvents lblCustomer_Id As System.Windows.Forms.Label
    Friend WithEvents lblCustomer_Name As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblautopreview As System.Windows.Forms.Label
    Friend WithEvents optPartsMisc As System.Windows.Forms.RadioButton
    Friend WithEvents cmdDisplayReport As System.Windows.Forms.Button
#End Region
    '****************************************************************************************************
    Dim da As New OleDb.OleDbDataAdapter("", "")
    ''' <summary>
    ''' Both adapters are built with empty command text and an empty connection string. A real
    ''' command and connection must be assigned before Fill, because Fill throws until they are set.
    ''' </summary>
    Dim das As New System.Data.SqlClient.SQLDataadapter("", "")
    ''' <summary>
    ''' Fill adds rows to a table that already holds some. These tables are shared by the whole
    ''' form, so refilling one without clearing it first would stack the new results on top of the
    ''' old.
    ''' </summary>
    Dim dt As New DataTable
    Dim dtdet As New DataTable
    Dim dtsource As New DataTable
    Dim dtstore As New DataTable
    ''' <summary>
    ''' dr and drdet are declared on one line, and both are DataRow. Until they are assigned they
    ''' are Nothing.
    ''' </summary>
    Dim dr, drdet As DataRow

    ''' <summary>
    ''' Both flags start as False, as every Visual Basic Boolean field does.
    ''' </summary>
    Dim beginform As Boolean
    Dim updated_instock As Boolean

    Dim prfont As System.Drawing.Font
    Dim myfontname As String
    ''' <summary>
    ''' myfontsize is a Long. Option Strict Off lets it pass where a Font constructor expects a
    ''' Single, with an implicit conversion.
    ''' </summary>
    Dim myfontsize As Long

    ''' <summary>
    ''' All four counters start at zero. As fields, they keep their values between event calls, and
    ''' a page-by-page print across repeated PrintPage events depends on that. Each new preview or
    ''' print must reset them, or it continues from the last values.
    ''' </summary>
    Dim currow, printinv, pagenum, pagecount As Long

End Class
