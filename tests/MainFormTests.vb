Imports Microsoft.Win32

Public Class MainFormTests
    Inherits TempFolderTest

    ''' <summary>
    ''' A new form for each test, separate from the default instance that Execution_Class logs
    ''' through.
    ''' </summary>
    Private ReadOnly Form As New ApplicationMainForm

    Private Shared Function StatusColor(Form As ApplicationMainForm) As Integer
        ' Gives the colour of the status picture's top-left pixel as ARGB; DirectCast throws
        ' unless the image is a Bitmap.
        Return DirectCast(Form.PicStatus.Image, Bitmap).GetPixel(0, 0).ToArgb()
    End Function

    <Fact>
    Public Sub StartsWaitingWithAllTypesChecked()
        Assert.True(Form.CheckBoxPart.Checked And Form.CheckBoxAssy.Checked And Form.CheckBoxDraw.Checked And Form.CheckBoxLib.Checked And Form.ChkSubFolder.Checked)
        Assert.Equal("Waiting for user settings", Form.TxtMessage.Text)
        ' The status is red and Run is disabled until a folder and a task are set.
        Assert.Equal(Color.Red.ToArgb(), StatusColor(Form))
        Assert.False(Form.CmdRun.Enabled)
    End Sub

    <Fact>
    Public Sub DisclaimerStoresTheAnswer()
        ' Points the shared fields at a test key of their own, so the program's real stored answer
        ' stays untouched. Registry.SetValue creates the key if it is missing.
        DisclaimerClass.RegKey = "HKEY_CURRENT_USER\Software\CustPropManagerTests"
        DisclaimerClass.MacName = "Disclaimer"
        ' A stored "Accepted" lets the disclaimer through without its dialog.
        Registry.SetValue(DisclaimerClass.RegKey, DisclaimerClass.MacName, "Accepted")
        ' Two instances: DisclaimerAccepted is shared, so a button on either one sets the flag for
        ' both.
        Dim First As New DisclaimerClass, Second As New DisclaimerClass
        Assert.True(DisclaimerClass.DisclaimerAccepted)

        Raise(First.ButtonDecline, "OnClick", EventArgs.Empty)
        ' Decline stores Declined and clears the shared flag; Accept on the other instance below
        ' restores both.
        Assert.Equal("Declined", Registry.GetValue(DisclaimerClass.RegKey, DisclaimerClass.MacName, Nothing))
        Assert.False(DisclaimerClass.DisclaimerAccepted)

        Raise(Second.ButtonAccept, "OnClick", EventArgs.Empty)
        Assert.Equal("Accepted", Registry.GetValue(DisclaimerClass.RegKey, DisclaimerClass.MacName, Nothing))
        Assert.True(DisclaimerClass.DisclaimerAccepted)
    End Sub

    <Fact>
    Public Sub ReadyToStartFollowsFolderAndTasks()
        Form.TxtFolderSource.Text = Folder
        ' Set and then cleared, so the text really changes to empty and the form recomputes its
        ' message.
        Form.TxtFolderSource.Text = ""
        Assert.Equal("The source folder is not specified. Number of tasks : 0", Form.TxtMessage.Text)

        Form.TxtFolderSource.Text = Path.Combine(Folder, "missing")
        Form.ChkDeleteAllCustProp.Checked = True
        ' One task counts, but the missing folder keeps Run off. Checking Delete all also disables
        ' the config-specific Copy all.
        Assert.Equal("The source folder does not exist. Number of tasks : 1", Form.TxtMessage.Text)
        Assert.False(Form.CmdRun.Enabled)
        Assert.False(Form.ChkCopyAllCfgSpecCustProp.Enabled)

        Form.TxtFolderSource.Text = Folder
        Assert.Equal("Press Run to proceed. Number of tasks : 1", Form.TxtMessage.Text)
        ' With the folder present and one task set, the status turns green (0, 160, 0) and Run is
        ' enabled.
        Assert.Equal(Color.FromArgb(0, 160, 0).ToArgb(), StatusColor(Form))
        Assert.True(Form.CmdRun.Enabled)

        ' Back at zero tasks, Copy all is offered again and Run goes off.
        Form.ChkDeleteAllCustProp.Checked = False
        Assert.True(Form.ChkCopyAllCfgSpecCustProp.Enabled)
        Assert.False(Form.CmdRun.Enabled)
    End Sub

    <Fact>
    Public Sub GetTasksGivesTheCodesThatRunReadsBack()
        Form.ChkDeleteAllCfgSpecCustProp.Checked = True
        Form.ChkCopyAllCfgSpecCustProp.Checked = True
        Form.DtaCorrespTable.Rows.Add("Create/Update", "Material", "Date", "Steel")
        Form.DtaCorrespTable.Rows.Add("Delete", "Old", "Number", "x")
        Form.DtaCorrespTable.Rows.Add("Rename", "A", "Number", "B")
        Form.DtaCorrespTable2.Rows.Add("Create/Update", "Finish", "Yes or no", Nothing)
        Form.DtaCorrespTable2.Rows.Add("Delete", "Coat")
        Form.DtaCorrespTable2.Rows.Add("Rename", "P", Nothing, "Q")

        Dim Tasks As New List(Of String)
        For Each Item As ListViewItem In CType(CallPrivate(Form, "GetTasks"), ListView).Items
            ' The same conversions as CmdRun_Click.
            Dim Command As Execution_Class.EnumCommand = Item.SubItems(0).Text
            Dim Type As SwDmCustomInfoType = Item.SubItems(2).Text
            Tasks.Add(String.Join("|", Command, Item.SubItems(1).Text, Type, Item.SubItems(3).Text))
        Next
        ' Checkbox tasks come first, then the first grid's rows, then the second grid's, each in
        ' row order. A Delete row carries Text and an empty value whatever the grid holds. A
        ' missing type becomes Text, and a missing Create/Update value becomes a single space.
        Assert.Equal({"DeleteAllConfigSpecificCustomProperty||swDmCustomInfoText|",
                      "CopyAllCustomProperty||swDmCustomInfoText|",
                      "CreateOrUpdateCustomProperty|Material|swDmCustomInfoDate|Steel",
                      "DeleteCustomProperty|Old|swDmCustomInfoText|",
                      "RenameCustomProperty|A|swDmCustomInfoNumber|B",
                      "CreateOrUpdateConfigSpecificCustomProperty|Finish|swDmCustomInfoYesOrNo| ",
                      "DeleteConfigSpecificCustomProperty|Coat|swDmCustomInfoText|",
                      "RenameConfigSpecificCustomProperty|P|swDmCustomInfoText|Q"}, Tasks)
    End Sub

    <Fact>
    Public Sub DeleteRowLocksTypeAndValueUntilItChanges()
        For Each Grid As DataGridView In {Form.DtaCorrespTable, Form.DtaCorrespTable2}
            Grid.Rows.Add("Delete", "A", "Text", "v")
            ' Ending an edit of row 0's action cell is what locks or unlocks its type and value
            ' cells.
            Raise(Grid, "OnCellEndEdit", New DataGridViewCellEventArgs(0, 0))
            For Each Column As Integer In {2, 3}
                Assert.True(Grid.Item(Column, 0).ReadOnly)
                Assert.Equal(Color.Gray, Grid.Item(Column, 0).Style.ForeColor)
            Next

            ' Any action other than Delete unlocks them again and restores black.
            Grid.Item(0, 0).Value = "Rename"
            Raise(Grid, "OnCellEndEdit", New DataGridViewCellEventArgs(0, 0))
            For Each Column As Integer In {2, 3}
                Assert.False(Grid.Item(Column, 0).ReadOnly)
                Assert.Equal(Color.Black, Grid.Item(Column, 0).Style.ForeColor)
            Next
        Next
    End Sub

    <Fact>
    Public Sub GetFileToProcessHonoursTypesSubFoldersAndReadOnly()
        ' e.txt has another extension, ~$f has a ~$ prefix, g is made read-only, c is a drawing
        ' whose box is cleared below, and h sits in a subfolder.
        For Each Name As String In {"a.sldprt", "b.SLDASM", "c.slddrw", "d.sldlfp", "e.txt", "~$f.sldprt", "g.sldprt", "sub/h.sldprt"}
            WriteFile(Name, "")
        Next
        File.SetAttributes(Path.Combine(Folder, "g.sldprt"), FileAttributes.ReadOnly)
        Form.TxtFolderSource.Text = Folder
        Form.CheckBoxDraw.Checked = False

        ' Rebuilt on each call. The paths are cut down to folder-relative and sorted, so the
        ' search order does not matter.
        Dim Found = Function() (From Name As String In CType(CallPrivate(Form, "GetFileToProcess"), Collection)
                                Order By Name Select Name.Substring(Folder.Length + 1)).ToArray()
        ' Only a, b (the upper-case extension still matches), d and h pass. The drawing, the text
        ' file, the ~$ file and the read-only file are left out.
        Assert.Equal({"a.sldprt", "b.SLDASM", "d.sldlfp", "sub/h.sldprt"}, Found())
        Form.ChkSubFolder.Checked = False
        Assert.Equal({"a.sldprt", "b.SLDASM", "d.sldlfp"}, Found())
    End Sub

    <Fact>
    Public Sub LogfileAppendsInTheSourceFolderAndShowsTheLog()
        Form.TxtFolderSource.Text = Folder
        ' Each call appends one line to the log file in the source folder.
        Form.Logfile("first")
        Form.Logfile("second")
        Dim Log As String = Path.Combine(Folder, "Custom Properties log.LOG")
        Assert.Equal({"first", "second"}, File.ReadAllLines(Log))
        Assert.Equal(File.ReadAllText(Log), Form.TxtLog.Text)
    End Sub

    <Fact>
    Public Sub OpenLogStartsNotepadOnTheFolderLog()
        ' A Notepad.exe of the test's own, first on PATH, records the path it is given.
        Dim Record As String = Path.Combine(Folder, "record")
        ' A shell script named Notepad.exe that writes its arguments and a line feed to Record.
        Dim Notepad As String = WriteFile("bin/Notepad.exe", "#!/bin/sh", "echo ""$*"" > """ & Record & """")
        ' WaitForExit makes sure the script is executable before the click can start it.
        Process.Start("chmod", "+x " & Notepad).WaitForExit()
        Dim OldPath As String = Environment.GetEnvironmentVariable("PATH")
        ' Prepended with ':', so this bin folder is searched before any other.
        Environment.SetEnvironmentVariable("PATH", Path.GetDirectoryName(Notepad) & ":" & OldPath)
        Try
            Form.TxtFolderSource.Text = Folder
            Raise(Form.cmdLogFile, "OnClick", EventArgs.Empty)
            ' Polls up to 100 times at 100 ms each, about 10 seconds, until Record ends with
            ' echo's line feed, meaning the script has finished writing.
            For i As Integer = 1 To 100
                If File.Exists(Record) AndAlso File.ReadAllText(Record).EndsWith(vbLf) Then Exit For
                Threading.Thread.Sleep(100)
            Next
        Finally
            ' Restored in Finally, so later tests keep the original PATH even if the click throws.
            Environment.SetEnvironmentVariable("PATH", OldPath)
        End Try
        ' Mono's Process.Start drops the lone '\' from the arguments.
        Assert.Equal((Folder & "\Custom Properties log.LOG").Replace("\", ""), File.ReadAllText(Record).Replace("\", "").TrimEnd())
    End Sub

    ''' <summary>Presses Browse, then the folder picker's button with the given text.</summary>
    Private Sub BrowseAndPress(ButtonText As String)
        ' A WinForms timer ticks on the message loop of the folder picker's modal dialog, which
        ' the Raise below blocks in. 500 ms gives the dialog time to appear.
        Dim Timer As New Timer With {.Interval = 500}
        AddHandler Timer.Tick, Sub()
                                   Timer.Stop()
                                   ' Searches depth-first through every visible open form for the
                                   ' first button with that text; pressing it closes the dialog
                                   ' and lets Raise return.
                                   Dim Controls As New Stack(Of Control)(Application.OpenForms.Cast(Of Control).Where(Function(Open) Open.Visible))
                                   While Controls.Count > 0
                                       Dim Control As Control = Controls.Pop()
                                       If TypeOf Control Is Button AndAlso Control.Text = ButtonText Then CType(Control, Button).PerformClick() : Exit While
                                       For Each Child As Control In Control.Controls
                                           Controls.Push(Child)
                                       Next
                                   End While
                               End Sub
        Timer.Start()
        Raise(Form.CmdBrowse, "OnClick", EventArgs.Empty)
    End Sub

    <Fact>
    Public Sub BrowseFillsTheFolderBoxUnlessCancelled()
        Form.TxtFolderSource.Text = Folder
        BrowseAndPress("Cancel")
        Assert.Equal(Folder, Form.TxtFolderSource.Text)
        BrowseAndPress("OK")
        ' OK accepts the picker's starting selection, which here is the current directory.
        Assert.Equal(Directory.GetCurrentDirectory(), Form.TxtFolderSource.Text)
    End Sub

    <Fact>
    Public Sub CancelClosesTheForm()
        Raise(Form.CmdCancel, "OnClick", EventArgs.Empty)
        Assert.True(Form.IsDisposed)
    End Sub

End Class
