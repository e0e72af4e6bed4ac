Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Data
Imports System.Data.SqlClient

''' <summary>
''' Dialog that edits the two database paths kept in g_inifile, restores the database from a chosen
''' file and, once unlocked from the keyboard, runs the deactivation flow; it writes settings only
''' through the OK and deactivation handlers.
''' </summary>
Public Class frmDBSETUP

    ''' <summary>
    ''' Buffer of letters typed since the last Ctrl press, compared against the unlock word in
    ''' ProcessCmdKey.
    ''' </summary>
    Private p_st As String = ""

    Private Sub frmDBSETUP_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles MyBase.Load

        Dim dt As New DataTable

        ' Both paths come from the ACCESS section, so the boxes show what cmdOK_Click last saved.
        txtAccessPath.Text = INIRead(g_inifile, "ACCESS", "FILENAME")
        txtRENVIRELProShopDb.Text = INIRead(g_inifile, "ACCESS", "AKMPROSHOPDB")

        ' In the demo version the main path is forced to the default file name and every control
        ' that could change or save a path is disabled, so nothing from this dialog reaches the
        ' INI file.
        If demoversion = True Then
            txtAccessPath.Text = "PosData.mdb"
            txtAccessPath.Enabled = False
            txtRENVIRELProShopDb.Enabled = False
            cmdLocate.Enabled = False
            cmdLocate2.Enabled = False
            cmdOK.Enabled = False
        End If

    End Sub

    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, _
          ByVal keyData As System.Windows.Forms.Keys) As Boolean

        ' WParam carries the virtual key code, so 17 is Ctrl and 65 to 90 are the letters A to Z.
        Dim n As Long = msg.WParam.ToInt32

        'capture keystrokes; typing UNDO shows the deactivate button

        If n = 17 Then p_st = ""
        ' Only letters are appended and nothing trims the buffer, so a stray letter before the
        ' word (for example "XUNDO") blocks the match until Ctrl clears it; keys typed into the
        ' text boxes count too.
        If n >= 65 And n <= 90 Then p_st = p_st + Chr(n)
        If p_st = "UNDO" Then
            cmdDeactivateSoftware.Visible = True
        End If


        ' Passing the key on keeps normal typing and shortcuts working.
        Return MyBase.ProcessCmdKey(msg, keyData)
    End Function
    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click

        INIWrite(g_inifile, "ACCESS", "FILENAME", txtAccessPath.Text)
        INIWrite(g_inifile, "ACCESS", "AKMPROSHOPDB", txtRENVIRELProShopDb.Text)

        ' A non-blank pro shop path switches SYNC to ONEWAY, and a blank one clears it, so the
        ' sync mode always follows the second path.
        If txtRENVIRELProShopDb.Text.Trim <> "" Then
            INIWrite(g_inifile, "ACCESS", "SYNC", "ONEWAY")
        Else
            INIWrite(g_inifile, "ACCESS", "SYNC", "")
        End If

        MsgBox("You have made changes to this database connection.  Please restart POS Pro Shop", MsgBoxStyle.OkOnly, "POS Message")

        ' The whole application ends after saving, because the new paths are read only when POS
        ' Pro Shop starts again.
        Me.Dispose()

        End

    End Sub
    Private Sub cmdCLOSE_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCLOSE.Click

        ' Closing saves nothing; edits in the boxes are discarded.
        Me.Dispose()


    End Sub

    ''' <summary>
    ''' All three browse handlers share OpenFileDialog1, so each sets its own start folder and
    ''' default file name before showing it.
    ''' </summary>
    Private Sub cmdLocate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdLocate.Click

        Try
            Me.OpenFileDialog1.RestoreDirectory = True
            Me.OpenFileDialog1.InitialDirectory = g_startpath
            Me.OpenFileDialog1.FileName = "PosData.mdb"
            If Me.OpenFileDialog1.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then Exit Sub

            Me.txtAccessPath.Text = OpenFileDialog1.FileName
        Catch ex As Exception
            ' If the dialog throws, the box is cleared rather than left holding a partial value.
            Me.txtAccessPath.Text = ""
        End Try

    End Sub
    Private Sub cmdLocate2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdLocate2.Click

        Try
            Me.OpenFileDialog1.RestoreDirectory = True
            Me.OpenFileDialog1.InitialDirectory = g_akmpath
            Me.OpenFileDialog1.FileName = "bpdata.mdb"
            If Me.OpenFileDialog1.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then Exit Sub

            Me.txtRENVIRELProShopDb.Text = OpenFileDialog1.FileName
        Catch ex As Exception
            Me.txtRENVIRELProShopDb.Text = ""
        End Try

    End Sub
    Private Sub cmdRestoreDatabase_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdRestoreDatabase.Click

        Dim dbname As String
        Dim present As Object

        Try
            Me.OpenFileDialog1.RestoreDirectory = True
            Me.OpenFileDialog1.InitialDirectory = ""
            ' The wildcard default lists the timestamped PosData files in the dialog.
            Me.OpenFileDialog1.FileName = "PosData*.mdb"
            If Me.OpenFileDialog1.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then Exit Sub

            dbname = Me.OpenFileDialog1.FileName

            If MsgBox("Are you sure you want to restore the database to this selected file: " & dbname & _
            "?" & vbCrLf & vbCrLf & "Existing database will be overwritten.", MsgBoxStyle.YesNo, "Message") = MsgBoxResult.Yes Then

                ' The tag uses a 12-hour clock with an AM/PM marker, so its seconds and marker
                ' keep two tags from the same day distinct.
                present = "-restore-" & Now.ToString("yyyy-MM-dd_hh-mm-sstt")

                ' ARCHIVE_DATA runs before the copy, while the current database is still in place.
                Call ARCHIVE_DATA(present)

                ' The copy target is whatever the path box holds now, which may differ from the
                ' saved INI value.
                If COPY_THE_FILE2(dbname, Me.txtAccessPath.Text) = True Then

                    MsgBox("Database has been restored.", MsgBoxStyle.OkOnly, "")

                End If

            End If

        Catch ex As Exception
            MsgBox("There was an error restoring the database: " & ex.Message, MsgBoxStyle.OkOnly, "")
        End Try

    End Sub
    Private Sub cmdDeactivateSoftware_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDeactivateSoftware.Click

        Dim folder As Object = System.Environment.GetFolderPath(Environment.SpecialFolder.System)
        Dim file As Object
        Dim lickey As Object = ""
        Dim rtcode As Object = ""


        lickey = InputBox("Please enter license key:")
        ' The code prompt appears only after a non-blank key; otherwise rtcode stays empty and no
        ' return code can match.
        If Trim(lickey) <> "" Then rtcode = InputBox("Please enter deactivation code:")

        Dim returncode As Object

        returncode = ""

        ' Each of the three accepted codes yields its own return code, and only when the key
        ' equals g_serial_no.
        If (g_serial_no = lickey) And (rtcode = "32182") Then
            returncode = "45729"
        End If

        If (g_serial_no = lickey) And (rtcode = "58921") Then
            returncode = "36278"
        End If

        If (g_serial_no = lickey) And (rtcode = "78912") Then
            returncode = "13245"
        End If


        If returncode = "45729" Or returncode = "36278" Or returncode = "13245" Then

            MsgBox("Your return code is: " & returncode)

            Try
                ' The file is overwritten, not appended, so it holds the single "software=off"
                ' line.
                file = New System.IO.StreamWriter(folder & "\winplic.txt", False)
                file.WriteLine("software=off")
                file.Close()


                DO_QUERY("UPDATE POS_SETTINGS SET EVENTCODE='OFF'", "")
                INIWrite(g_inifile, "CONFIG", "RETURNCODE", returncode)

                MsgBox("Software deactivated...return code: " & returncode & "!", MsgBoxStyle.OkOnly, "")
                End

            Catch ex As Exception
                ' After a failure the application keeps running and can be retried; on success it
                ' ends instead.
                MsgBox("There was an error deactivating software!", MsgBoxStyle.OkOnly, "")
            End Try

        End If

    End Sub

End Class
