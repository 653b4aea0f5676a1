' Lets the user pick a folder, the SolidWorks file kinds to include and a list of custom property
' operations, then applies every operation to every matching document through Execution_Class.
' Almost every input event calls ReadyToStart. ReadyToStart rebuilds the task list with GetTasks
' and enables Run only when the folder exists and at least one task is defined. CmdRun_Click
' collects the files with GetFileToProcess and builds the tasks again. It then runs each task on
' each file and records progress and a success and failure summary through Logfile. Logfile
' appends to a log in the chosen folder and reloads that log into TxtLog.
Imports System.IO
Imports System.Runtime.InteropServices
Imports Microsoft.Win32
Imports SolidWorks.Interop.swdocumentmgr

Partial Public Class ApplicationMainForm

    ''' <summary>
    ''' The log lives inside the source folder; Logfile, the deletion in CmdRun_Click and
    ''' cmdFile_Click all build its path as folder text &amp; "\" &amp; LogName.
    ''' </summary>
    Const LogName As String = "Custom Properties log.LOG"
    ''' <summary>
    ''' Handed to DisclaimerClass through its shared members in the Load handler, before any
    ''' instance is created.
    ''' </summary>
    Const AppliRegKey As String = "HKEY_CURRENT_USER\Software\SolidWorks Macros"
    Const AppliMacName As String = "CustPropManager"

    Public Sub New()

        MyBase.New()

        'Cet appel est requis par le concepteur.
        InitializeComponent()

        'Enable the theme of Windows
        Application.EnableVisualStyles()

        'Show product name and version
        Me.Text = Application.ProductName & " V" & Application.ProductVersion

        'Check all types of file by default
        Me.CheckBoxPart.Checked = True
        Me.CheckBoxAssy.Checked = True
        Me.CheckBoxDraw.Checked = True
        Me.CheckBoxLib.Checked = True

        'Initial settings
        Me.TxtMessage.Text = "Waiting for user settings"
        ' Makes GetFileToProcess search all subdirectories unless the user unchecks it.
        Me.ChkSubFolder.Checked = True
        Me.PicStatus.Visible = True
        Me.PicStatus.Image = My.Resources.RED_CROSS
        ' Run stays disabled until ReadyToStart finds an existing folder and at least one task.
        Me.CmdRun.Enabled = False

    End Sub

    ''' <summary>
    ''' The shared settings must be assigned before the instance is constructed. DisclaimerAccepted
    ''' is read after construction, and if it is False, End stops the whole application at once.
    ''' </summary>
    Private Sub ApplicationMainForm_Load(ByVal sender As System.Object, ByVal e As EventArgs) Handles MyBase.Load
        'Disclaimer
        DisclaimerClass.RegKey = AppliRegKey
        DisclaimerClass.MacName = AppliMacName
        Dim MyDisclaimer As New DisclaimerClass
        If DisclaimerClass.DisclaimerAccepted = False Then
            End
        End If
    End Sub

    Private Sub CmdBrowse_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles CmdBrowse.Click
        ' Folder picker 
        Dim MyDialog As New System.Windows.Forms.FolderBrowserDialog
        MyDialog.ShowNewFolderButton = True
        MyDialog.Description = "Select the desired folder."
        MyDialog.RootFolder = System.Environment.SpecialFolder.MyComputer
        ' Only OK copies SelectedPath, initially the current directory, into the folder box.
        MyDialog.SelectedPath = My.Computer.FileSystem.CurrentDirectory
        If MyDialog.ShowDialog() = DialogResult.OK Then Me.TxtFolderSource.Text = MyDialog.SelectedPath
    End Sub

    Private Sub ButtonCancel_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles CmdCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Resets column 2 of every custom grid row to "Do not change", then re-validates. SetType maps
    ''' that text to the Text type.
    ''' </summary>
    Private Sub TxtSheetFormat_TextChanged(ByVal sender As Object, ByVal e As EventArgs)
        For Each Row As DataGridViewRow In DtaCorrespTable.Rows
            DtaCorrespTable.Item(2, Row.Index).Value = "Do not change"
        Next
        ReadyToStart()
    End Sub

    Private Sub CboUnits_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs)
        ReadyToStart()
    End Sub

    Private Sub TxtFolderSource_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TxtFolderSource.TextChanged
        ReadyToStart()
    End Sub

    ''' <summary>
    ''' Any committed cell change can add or remove a task, so the Run button state is recomputed.
    ''' </summary>
    Private Sub DtaCorrespTable_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DtaCorrespTable.CellValueChanged
        ReadyToStart()
    End Sub

    ''' <summary>
    ''' Column 0 is the action, 2 the type and 3 the value.
    ''' </summary>
    Private Sub DtaCorrespTable_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DtaCorrespTable.CellEndEdit
        ' Every row is restyled, not only the edited one. Delete rows get their type and value
        ' cells greyed and locked, because GetTasks ignores those cells for Delete.
        For Each Row As DataGridViewRow In DtaCorrespTable.Rows
            If DtaCorrespTable.Item(0, Row.Index).Value = "Delete" Then
                DtaCorrespTable.Item(3, Row.Index).Style.ForeColor = Color.Gray
                DtaCorrespTable.Item(3, Row.Index).Style.BackColor = Color.LightGray
                DtaCorrespTable.Item(3, Row.Index).ReadOnly = True
                DtaCorrespTable.Item(2, Row.Index).Style.ForeColor = Color.Gray
                DtaCorrespTable.Item(2, Row.Index).Style.BackColor = Color.LightGray
                DtaCorrespTable.Item(2, Row.Index).ReadOnly = True
            Else
                DtaCorrespTable.Item(3, Row.Index).ReadOnly = False
                DtaCorrespTable.Item(2, Row.Index).ReadOnly = False
                ' Colours are restored only when the value cell is grey, which means it was styled
                ' by the Delete branch. Cells with any other colour keep it.
                If DtaCorrespTable.Item(3, Row.Index).Style.ForeColor = Color.Gray Then
                    DtaCorrespTable.Item(3, Row.Index).Style.ForeColor = Color.Black
                    DtaCorrespTable.Item(3, Row.Index).Style.BackColor = Color.White
                    DtaCorrespTable.Item(2, Row.Index).Style.ForeColor = Color.Black
                    DtaCorrespTable.Item(2, Row.Index).Style.BackColor = Color.White
                End If
            End If
        Next
        DtaCorrespTable.Refresh()
    End Sub

    ''' <summary>
    ''' Same greying and unlocking rules as the custom grid, applied to the configuration specific
    ''' grid.
    ''' </summary>
    Private Sub DtaCorrespTable2_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DtaCorrespTable2.CellEndEdit
        For Each Row As DataGridViewRow In DtaCorrespTable2.Rows
            If DtaCorrespTable2.Item(0, Row.Index).Value = "Delete" Then
                DtaCorrespTable2.Item(3, Row.Index).Style.ForeColor = Color.Gray
                DtaCorrespTable2.Item(3, Row.Index).Style.BackColor = Color.LightGray
                DtaCorrespTable2.Item(3, Row.Index).ReadOnly = True
                DtaCorrespTable2.Item(2, Row.Index).Style.ForeColor = Color.Gray
                DtaCorrespTable2.Item(2, Row.Index).Style.BackColor = Color.LightGray
                DtaCorrespTable2.Item(2, Row.Index).ReadOnly = True
            Else
                DtaCorrespTable2.Item(3, Row.Index).ReadOnly = False
                DtaCorrespTable2.Item(2, Row.Index).ReadOnly = False
                If DtaCorrespTable2.Item(3, Row.Index).Style.ForeColor = Color.Gray Then
                    DtaCorrespTable2.Item(3, Row.Index).Style.ForeColor = Color.Black
                    DtaCorrespTable2.Item(3, Row.Index).Style.BackColor = Color.White
                    DtaCorrespTable2.Item(2, Row.Index).Style.ForeColor = Color.Black
                    DtaCorrespTable2.Item(2, Row.Index).Style.BackColor = Color.White
                End If
            End If
        Next
        DtaCorrespTable2.Refresh()
    End Sub

    Private Sub ChkDeleteAllCustProp_CheckedChanged(sender As Object, e As EventArgs) Handles ChkDeleteAllCustProp.CheckedChanged
        ReadyToStart()
    End Sub

    Private Sub ChkDeleteAllCfgSpecCustProp_CheckedChanged(sender As Object, e As EventArgs) Handles ChkDeleteAllCfgSpecCustProp.CheckedChanged
        ReadyToStart()
    End Sub

    Private Sub ChkCopyAllCfgSpecCustProp_CheckedChanged(sender As Object, e As EventArgs) Handles ChkCopyAllCfgSpecCustProp.CheckedChanged
        ReadyToStart()
    End Sub

    ''' <summary>
    ''' Leaving a cell re-validates as well, so a value typed but not yet committed is picked up
    ''' once the user moves on.
    ''' </summary>
    Private Sub DtaCorrespTable_LeaveCell(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DtaCorrespTable.CellLeave
        ReadyToStart()
    End Sub

    Private Sub DtaCorrespTable2_LeaveCell(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DtaCorrespTable2.CellLeave
        ReadyToStart()
    End Sub

    Private Sub DtaCorrespTable_UserDeletedRow(ByVal sender As Object, ByVal e As DataGridViewRowEventArgs) Handles DtaCorrespTable.UserDeletedRow
        ReadyToStart()
    End Sub

    Private Sub DtaCorrespTable2_UserDeletedRow(ByVal sender As Object, ByVal e As DataGridViewRowEventArgs) Handles DtaCorrespTable2.UserDeletedRow
        ReadyToStart()
    End Sub

    Private Sub cmdFile_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdLogFile.Click
        ' Uses the folder text as it is now. If the folder was changed after a run, Notepad opens
        ' the log of the new folder.
        System.Diagnostics.Process.Start("Notepad.exe", Me.TxtFolderSource.Text & "\" & LogName)
    End Sub

    Private Sub CmdRun_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CmdRun.Click


        Dim successTasks = New Collection
        Dim failedTasks = New Collection
        Dim ColFiles As Collection = New Collection

        'Delete the log if exists
        If Me.TxtFolderSource.Text.EndsWith("\") = True And Me.TxtFolderSource.Text.EndsWith(":\") = False Then _
            Me.TxtFolderSource.Text = Me.TxtFolderSource.Text.Substring(0, Me.TxtFolderSource.Text.Length - 1)
        ' The trimmed text is what Logfile and GetFileToProcess read later: "D:\Parts\" becomes
        ' "D:\Parts", while a drive root such as "C:\" is kept. Changing the text also raises
        ' TextChanged and so ReadyToStart. Any error from Kill, including a missing log, is
        ' ignored, so each run starts a fresh log.
        Try
            Kill(Me.TxtFolderSource.Text & "\" & LogName)
        Catch ex As Exception

        End Try

        'Save date for the log file
        Dim logstatus As String = "########## LOGFILE STARTED AT " & DateTime.Now() & " ##########"
        ' StreamWriter in append mode creates the file when it is absent, so this first call
        ' starts the new log.
        Logfile(logstatus)

        'Get selected files in the selected directory (parts, assemblies, drawings, library files)
        ColFiles = GetFileToProcess()
        ' The count excludes read-only files and names beginning with "~$", both filtered in
        ' GetFileToProcess.
        logstatus = "Files found (excludes read-only files): " & ColFiles.Count
        Logfile(logstatus)
        logstatus = " "
        Logfile(logstatus)
        ' The header lines are already written when no files are found, so the log still records
        ' the attempt.
        If ColFiles.Count = 0 Then
            MsgBox("Specified folder do not contain any documents to proceed." & vbCrLf & "Please select another folder.", vbInformation, "Files to fix cannot be found")
            Exit Sub
        End If

        'Get tasks
        Dim tasks As ListView
        ' Tasks are rebuilt from the current controls rather than reused from ReadyToStart.
        ' GetTasks may also toggle ChkCopyAllCfgSpecCustProp.Enabled.
        tasks = GetTasks()
        If tasks.Items.Count = 0 Then
            ' Both OK and Cancel end the click here; the result of the box is not read.
            MsgBox("There is not any task defined." & vbCrLf & "Please be sure the task list is filled properly.", vbInformation + vbOKCancel, "Tasks missing")
            Exit Sub
        End If

        'Ask for confirmation
        If MsgBox("You are ready to apply " & tasks.Items.Count & " tasks to " & ColFiles.Count & " documents." & vbCrLf &
                  "Note that it is strongly recommended to backup the files before running the application." & vbCrLf &
                  vbCrLf &
                  "Select OK to confirm or Cancel to go back to the settings.", vbOKCancel + vbInformation, "Confirmation required") = vbOK Then

            ' Initialize the progress bar
            With PBar
                ' One step per file, so the bar reaches Maximum after the last file.
                .Maximum = ColFiles.Count
                .Value = 0
                .Visible = True
            End With

            'Init the class library
            Dim Execution As New Execution_Class
            ' Processing, the summary and enabling the log button happen only when Init returns
            ' True.
            If Execution.Init = True Then

                ' Each file gets every task in list order. For example, 3 tasks and 10 files make
                ' 30 calls to RunTheJobForFile.
                For Each FileName As String In ColFiles
                    logstatus = Now() & "   " & "Processing file " & FileName
                    Logfile(logstatus)

                    'Run the tasks
                    For Each Item As ListViewItem In tasks.Items
                        ' Each task is stored as text in a ListView row, the command and the
                        ' type as their numbers, and converted back here without an explicit
                        ' cast.
                        Dim MyCommand As Execution_Class.EnumCommand = Item.SubItems(0).Text
                        Dim Val As String = Item.SubItems(1).Text
                        Dim [Type] As SwDmCustomInfoType = Item.SubItems(2).Text
                        Dim Config As String = Item.SubItems(3).Text


                        'Execute the task
                        If Execution.RunTheJobForFile(MyCommand, FileName, Val, [Type], Config) = False Then
                            ' MyCommand is concatenated as its number, so entries read like "task
                            ' <number> on <full path>".
                            failedTasks.Add("task " & MyCommand & " on " & FileName)
                        Else
                            successTasks.Add("task " & MyCommand & " on " & FileName)
                        End If
                    Next

                    'Update progressbar
                    With PBar
                        .Value += 1
                    End With
                    ' The loop runs on the UI thread, so the form is repainted after each file to
                    ' show progress.
                    Me.Refresh()
                Next

                PBar.Visible = False
                TxtMessage.Text = "The application is generating the report..."
                Me.Refresh()

                'Write summary in log
                logstatus = " "
                Logfile(logstatus)
                logstatus = "Summary :"
                Logfile(logstatus)
                logstatus = " "
                Logfile(logstatus)

                ' The denominator is tasks times files, for example 4 × 10 = 40. Every call adds
                ' to exactly one collection, so succeeded plus failed equals that product.
                logstatus = "   " & successTasks.Count & "/" & tasks.Items.Count * ColFiles.Count & " task(s) succeeded."
                Logfile(logstatus)
                ' Visual Basic Collection indexes start at 1, hence 1 To Count.
                For i As Integer = 1 To successTasks.Count
                    logstatus = "      " & successTasks(i)
                    Logfile(logstatus)
                Next

                logstatus = " "
                Logfile(logstatus)
                logstatus = "   " & failedTasks.Count & "/" & tasks.Items.Count * ColFiles.Count & " task(s) failed."
                Logfile(logstatus)

                For i As Integer = 1 To failedTasks.Count
                    logstatus = "      " & failedTasks(i)
                    Logfile(logstatus)
                Next

                logstatus = " "
                Logfile(logstatus)


                logstatus = "########## LOGFILE ENDED AT " & DateTime.Now() & " ##########"
                Logfile(logstatus)

                TxtMessage.Text = "Task completed"

                MsgBox("Task(s) completed." & ColFiles.Count & " document(s) processed." & vbCrLf & vbCrLf &
                        successTasks.Count & "/" & tasks.Items.Count * ColFiles.Count & " task(s) suceeded" & vbCrLf &
                      failedTasks.Count & "/" & tasks.Items.Count * ColFiles.Count & " task(s) failed" & vbCrLf & vbCrLf &
                      "Check log file for further details.", vbInformation, "Summary")

                ' The log button is enabled only after a completed run.
                cmdLogFile.Enabled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Uses a new ListView only as a container of rows. SubItems(0) holds the command, (1) the
    ''' property name, (2) the type and (3) the text passed to RunTheJobForFile as Config.
    ''' </summary>
    Private Function GetTasks() As ListView
        Dim tasks = New ListView

        'General tab
        If ChkDeleteAllCustProp.Checked = True Then
            Dim subitem As ListViewItem
            ' Tasks run in the order they are added: delete all custom, delete all
            ' configuration specific, copy to configurations, then the Custom grid rows, then
            ' the Configuration Specific grid rows. The command passed to Add is stored as its
            ' number, which CmdRun_Click reads back.
            subitem = tasks.Items.Add(Execution_Class.EnumCommand.DeleteAllCustomProperties)
            subitem.SubItems.Add("")
            subitem.SubItems.Add(SetType(""))
            subitem.SubItems.Add("")
            ' When delete-all is checked, the copy option is disabled. The test at 327 needs both
            ' Checked and Enabled, so a stale copy check adds no task. Unchecking delete-all
            ' re-enables the copy option.
            ChkCopyAllCfgSpecCustProp.Enabled = False
        End If
        If ChkDeleteAllCustProp.Checked = False Then
            ChkCopyAllCfgSpecCustProp.Enabled = True
        End If
        If ChkDeleteAllCfgSpecCustProp.Checked = True Then
            Dim subitem As ListViewItem
            subitem = tasks.Items.Add(Execution_Class.EnumCommand.DeleteAllConfigSpecificCustomProperty)
            subitem.SubItems.Add("")
            subitem.SubItems.Add(SetType(""))
            subitem.SubItems.Add("")
        End If

        If ChkCopyAllCfgSpecCustProp.Checked = True And ChkCopyAllCfgSpecCustProp.Enabled = True Then
            Dim subitem As ListViewItem
            subitem = tasks.Items.Add(Execution_Class.EnumCommand.CopyAllCustomProperty)
            subitem.SubItems.Add("")
            subitem.SubItems.Add(SetType(""))
            subitem.SubItems.Add("")
        End If

        'Custom properties
        For Each Row As DataGridViewRow In DtaCorrespTable.Rows
            ' Rows whose action is none of the three texts add nothing; that includes the grid's
            ' blank new row.
            If Row.Cells(0).Value = "Create/Update" Then

                Dim subitem As ListViewItem
                subitem = tasks.Items.Add(Execution_Class.EnumCommand.CreateOrUpdateCustomProperty)
                ' IfIsNull turns an empty cell into a single space, so the name and value SubItems
                ' are never empty.
                subitem.SubItems.Add(IfIsNull(Row.Cells(1).Value))
                subitem.SubItems.Add(SetType(Row.Cells(2).Value))
                subitem.SubItems.Add(IfIsNull(Row.Cells(3).Value))

            ElseIf Row.Cells(0).Value = "Delete" Then
                Dim subitem As ListViewItem
                subitem = tasks.Items.Add(Execution_Class.EnumCommand.DeleteCustomProperty)
                subitem.SubItems.Add(IfIsNull(Row.Cells(1).Value))
                ' A delete needs only the name, so it carries the Text type and an empty value.
                subitem.SubItems.Add(SetType(""))
                subitem.SubItems.Add("")

            ElseIf Row.Cells(0).Value = "Rename" Then
                Dim subitem As ListViewItem
                subitem = tasks.Items.Add(Execution_Class.EnumCommand.RenameCustomProperty)
                subitem.SubItems.Add(IfIsNull(Row.Cells(1).Value))
                subitem.SubItems.Add(SetType(Row.Cells(2).Value))
                subitem.SubItems.Add(IfIsNull(Row.Cells(3).Value))
            End If
        Next

        'Specific custom properties
        For Each Row As DataGridViewRow In DtaCorrespTable2.Rows
            If Row.Cells(0).Value = "Create/Update" Then
                Dim subitem As ListViewItem
                subitem = tasks.Items.Add(Execution_Class.EnumCommand.CreateOrUpdateConfigSpecificCustomProperty)
                subitem.SubItems.Add(IfIsNull(Row.Cells(1).Value))
                subitem.SubItems.Add(SetType(Row.Cells(2).Value))
                subitem.SubItems.Add(IfIsNull(Row.Cells(3).Value))

            ElseIf Row.Cells(0).Value = "Delete" Then
                Dim subitem As ListViewItem
                subitem = tasks.Items.Add(Execution_Class.EnumCommand.DeleteConfigSpecificCustomProperty)
                subitem.SubItems.Add(IfIsNull(Row.Cells(1).Value))
                subitem.SubItems.Add(SetType(""))
                subitem.SubItems.Add("")

            ElseIf Row.Cells(0).Value = "Rename" Then
                Dim subitem As ListViewItem
                subitem = tasks.Items.Add(Execution_Class.EnumCommand.RenameConfigSpecificCustomProperty)
                subitem.SubItems.Add(IfIsNull(Row.Cells(1).Value))
                subitem.SubItems.Add(SetType(Row.Cells(2).Value))
                subitem.SubItems.Add(IfIsNull(Row.Cells(3).Value))
            End If
        Next

        Return tasks
    End Function

    ''' <summary>
    ''' Nothing and "" both become " "; any other value is returned as text, so "Rev" stays "Rev".
    ''' Or evaluates both comparisons.
    ''' </summary>
    Private Function IfIsNull(val As Object) As String
        If val = Nothing Or val = "" Then
            val = " "
        End If
        Return val
    End Function

    ''' <summary>
    ''' Unknown text, including "" and "Do not change", falls back to the Text type. For example,
    ''' "Number" maps to swDmCustomInfoNumber and "Do not change" maps to swDmCustomInfoText.
    ''' </summary>
    Private Function SetType(Val As String) As SwDmCustomInfoType
        Select Case Val
            Case "Text"
                Return SwDmCustomInfoType.swDmCustomInfoText
            Case "Date"
                Return SwDmCustomInfoType.swDmCustomInfoDate
            Case "Number"
                Return SwDmCustomInfoType.swDmCustomInfoNumber
            Case "Yes or no"
                Return SwDmCustomInfoType.swDmCustomInfoYesOrNo
            Case Else
                Return SwDmCustomInfoType.swDmCustomInfoText
        End Select
    End Function

    ''' <summary>
    ''' Shows the disclaimer modally and closes the form if it is no longer accepted afterwards.
    ''' </summary>
    Private Sub ButtonAbout_Click(sender As Object, e As EventArgs) Handles ButtonAbout.Click
        Dim MyDisclaimer As New DisclaimerClass
        MyDisclaimer.ShowDialog()
        If DisclaimerClass.DisclaimerAccepted = False Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' With On Error Resume Next, a failing statement is skipped. For an empty folder text, the
    ''' DirectoryInfo constructor throws and f stays Nothing. Both Exists tests are then skipped,
    ''' and the empty-text check still sets the "not specified" flag.
    ''' </summary>
    Private Sub ReadyToStart()
        'To check is a correct input has been performed
        On Error Resume Next

        Dim f As DirectoryInfo
        Dim StrRedflag As String = Nothing
        Dim StrGreenflag As String = Nothing

        f = New DirectoryInfo(TxtFolderSource.Text)

        'Check folder status
        If f.Exists = True Then StrRedflag = ""
        If f.Exists = False Then StrRedflag = "The source folder does not exist. "
        ' Runs after the Exists tests, so an empty folder text always reports "not specified"
        ' rather than "does not exist".
        If TxtFolderSource.Text = Nothing Then StrRedflag = "The source folder is not specified. "

        'Nb of tasks
        Dim tasks As ListView
        tasks = GetTasks()
        StrGreenflag = "Number of tasks : " & tasks.Items.Count

        'Refresh message
        TxtMessage.Text = StrRedflag & StrGreenflag

        ' Both conditions are needed. For an existing folder with one Delete row, the message
        ' becomes "Press Run to proceed. Number of tasks : 1" and Run is enabled.
        If StrRedflag = "" And tasks.Items.Count > 0 Then
            TxtMessage.Text = "Press Run to proceed. " & StrGreenflag
            PicStatus.Image = My.Resources.GREEN_TICK
            CmdRun.Enabled = True
        Else
            PicStatus.Image = My.Resources.RED_CROSS
            CmdRun.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Opens, appends one line and closes on every call, then reads the whole file back into
    ''' TxtLog. Each call therefore costs more as the log grows. The ByRef argument is not modified.
    ''' </summary>
    Public Sub Logfile(ByRef logstatus As String)
        'Write the string in the log file
        Dim filename As String = Me.TxtFolderSource.Text & "\" & LogName
        Dim LogWriter = New System.IO.StreamWriter(filename, True)
        LogWriter.WriteLine(logstatus)
        LogWriter.Close()

        'View the refreshed file
        Dim LogReader = New System.IO.StreamReader(filename)
        Me.TxtLog.Text = LogReader.ReadToEnd
        LogReader.Close()
    End Sub

    ''' <summary>
    ''' The function name serves as the return variable. Files are kept when they are not read-only,
    ''' their name does not start with "~$", and their extension matches a checked file kind.
    ''' </summary>
    Private Function GetFileToProcess() As Collection

        GetFileToProcess = New Collection

        Dim f = New DirectoryInfo(Me.TxtFolderSource.Text)

        'Process file in the selected folder and subfolder(s)
        Dim mFilesListTmp As IO.FileInfo()

        If ChkSubFolder.Checked = True Then
            ' The "*.*" pattern lists all files; the extension filter below picks the SolidWorks
            ' ones.
            mFilesListTmp = f.GetFiles("*.*", SearchOption.AllDirectories)
        Else
            mFilesListTmp = f.GetFiles("*.*", SearchOption.TopDirectoryOnly)
        End If


        For Each File As IO.FileInfo In mFilesListTmp
            If File.IsReadOnly = False And Not File.Name.StartsWith("~$") Then
                ' LCase makes the extension test case-insensitive, so "Bracket.SLDPRT" is included
                ' when the part box is checked.
                If LCase(File.Extension) = ".sldprt" And CheckBoxPart.Checked = True Then
                    GetFileToProcess.Add(File.FullName)
                ElseIf LCase(File.Extension) = ".sldasm" And CheckBoxAssy.Checked = True Then
                    GetFileToProcess.Add(File.FullName)
                ElseIf LCase(File.Extension) = ".slddrw" And CheckBoxDraw.Checked = True Then
                    GetFileToProcess.Add(File.FullName)
                ElseIf LCase(File.Extension) = ".sldlfp" And CheckBoxLib.Checked = True Then
                    GetFileToProcess.Add(File.FullName)
                End If
            End If
        Next
    End Function

End Class
