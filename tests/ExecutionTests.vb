Imports System.Reflection
Imports Command = Custom_Properties_Manager.Execution_Class.EnumCommand

''' <summary>
''' Runs Execution_Class behind the document manager's licence check: a New SwDMApplication goes
''' into its private swDocMgr, where Init would put the licensed one.
''' </summary>
Public Class ExecutionTests
    Inherits TempFolderTest

    ''' <summary>
    ''' The type passed where a command ignores it, and Run's default.
    ''' </summary>
    Private Const TextType As SwDmCustomInfoType = SwDmCustomInfoType.swDmCustomInfoText
    Private ReadOnly Part As String = WriteFile("part.sldprt",
        "Author" & vbTab & "Ann",
        "Title" & vbTab & "Bracket",
        "Property" & vbTab & "Material" & vbTab & "Text" & vbTab & "Steel",
        "Property" & vbTab & "Mass" & vbTab & "Number" & vbTab & "12",
        "Configuration" & vbTab & "Default",
        "Property" & vbTab & "Finish" & vbTab & "Text" & vbTab & "Paint",
        "Configuration" & vbTab & "Long",
        "Property" & vbTab & "Finish" & vbTab & "Text" & vbTab & "Zinc",
        "Property" & vbTab & "Length" & vbTab & "Number" & vbTab & "40")

    Public Sub New()
        ' Execution_Class logs through the program's main form, into the folder of its folder box.
        Global.Custom_Properties_Manager.My.MyProject.Forms.ApplicationMainForm.TxtFolderSource.Text = Folder
    End Sub

    ''' <summary>
    ''' Each call builds a new Execution_Class that reads the file afresh, so a later Run sees what
    ''' an earlier one saved. For renames, PropValue carries the new name.
    ''' </summary>
    Private Shared Function Run(Cmd As Command, FilePath As String, Optional PropName As String = "", Optional PropType As SwDmCustomInfoType = TextType, Optional PropValue As String = "") As Boolean
        Dim Execution As New Execution_Class
        ' The name must match the private field exactly: GetField gives Nothing for any other
        ' name, and SetValue then throws.
        GetType(Execution_Class).GetField("swDocMgr", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(Execution, New SwDMApplication)
        Return Execution.RunTheJobForFile(Cmd, FilePath, PropName, PropType, PropValue)
    End Function

    ''' <summary>The document's lines from the given one on, with "|" for the tabs.</summary>
    Private Shared Function Lines(FilePath As String, Optional From As Integer = 0) As String()
        Return File.ReadAllLines(FilePath).Skip(From).Select(Function(Line) Line.Replace(vbTab, "|")).ToArray()
    End Function

    <Fact>
    Public Sub DeleteCustomProperty()
        Assert.True(Run(Command.DeleteCustomProperty, Part, "Mass"))
        Assert.Equal({"Property|Material|Text|Steel", "Configuration|Default"}, Lines(Part, 2).Take(2))
    End Sub

    <Fact>
    Public Sub DeleteAllCustomProperties()
        Assert.True(Run(Command.DeleteAllCustomProperties, Part))
        ' Both file-level properties are gone while Default's Finish remains, so this command
        ' leaves configurations alone.
        Assert.Equal({"Configuration|Default", "Property|Finish|Text|Paint"}, Lines(Part, 2).Take(2))
    End Sub

    <Fact>
    Public Sub DeleteConfigSpecificCustomProperty()
        Assert.True(Run(Command.DeleteConfigSpecificCustomProperty, Part, "Finish"))
        ' Finish goes from both configurations, and Long keeps Length.
        Assert.Equal({"Configuration|Default", "Configuration|Long", "Property|Length|Number|40"}, Lines(Part, 4))
    End Sub

    <Fact>
    Public Sub DeleteAllConfigSpecificCustomProperties()
        Assert.True(Run(Command.DeleteAllConfigSpecificCustomProperty, Part))
        Assert.Equal({"Property|Mass|Number|12", "Configuration|Default", "Configuration|Long"}, Lines(Part, 3))
    End Sub

    <Fact>
    Public Sub CreateOrUpdateCustomProperty()
        Assert.True(Run(Command.CreateOrUpdateCustomProperty, Part, "Material", TextType, "Alu"))
        Assert.True(Run(Command.CreateOrUpdateCustomProperty, Part, "Due", SwDmCustomInfoType.swDmCustomInfoDate, "2027-01-01"))
        ' Material is updated where it stood and keeps its Text type. Due is new, so it is
        ' appended after Mass and written with the type name Date.
        Assert.Equal({"Property|Material|Text|Alu", "Property|Mass|Number|12", "Property|Due|Date|2027-01-01", "Configuration|Default"}, Lines(Part, 2).Take(4))
    End Sub

    <Fact>
    Public Sub CreateOrUpdateConfigSpecificCustomPropertyInEveryConfiguration()
        Assert.True(Run(Command.CreateOrUpdateConfigSpecificCustomProperty, Part, "Finish", TextType, "Chrome"))
        Assert.True(Run(Command.CreateOrUpdateConfigSpecificCustomProperty, Part, "Coat", SwDmCustomInfoType.swDmCustomInfoYesOrNo, "Yes"))
        ' Finish changes in place in each configuration, while Coat is appended to each, so in
        ' Long it follows Length.
        Assert.Equal({"Configuration|Default", "Property|Finish|Text|Chrome", "Property|Coat|YesOrNo|Yes",
                      "Configuration|Long", "Property|Finish|Text|Chrome", "Property|Length|Number|40", "Property|Coat|YesOrNo|Yes"}, Lines(Part, 4))
    End Sub

    <Fact>
    Public Sub RenameCustomPropertyKeepsTypeAndValue()
        Assert.True(Run(Command.RenameCustomProperty, Part, "Mass", TextType, "Weight"))
        ' The passed Text type is ignored: Mass keeps its Number type, its value and its position
        ' under the new name.
        Assert.Equal({"Property|Material|Text|Steel", "Property|Weight|Number|12"}, Lines(Part, 2).Take(2))
    End Sub

    <Fact>
    Public Sub RenameConfigSpecificCustomProperty()
        Assert.True(Run(Command.RenameConfigSpecificCustomProperty, Part, "Length", TextType, "Size"))
        Assert.Equal({"Configuration|Long", "Property|Finish|Text|Zinc", "Property|Size|Number|40"}, Lines(Part, 6))
    End Sub

    <Fact>
    Public Sub CopyAllCustomPropertiesReplacesEveryConfigurationsOwn()
        Assert.True(Run(Command.CopyAllCustomProperty, Part))
        ' Each configuration loses its own Finish and Length and receives copies of Material and
        ' Mass with their types.
        Assert.Equal({"Configuration|Default", "Property|Material|Text|Steel", "Property|Mass|Number|12",
                      "Configuration|Long", "Property|Material|Text|Steel", "Property|Mass|Number|12"}, Lines(Part, 4))
    End Sub

    <Fact>
    Public Sub PlaceholdersTakeTheDocumentsData()
        ' Holds all eight summary fields, one file-level property and one configuration; the
        ' upper-case extension is still processed.
        Dim Doc As String = WriteFile("doc.SLDASM",
            "Author" & vbTab & "Ann", "Comments" & vbTab & "Rev B", "CreationDate" & vbTab & "2026-01-02",
            "Keywords" & vbTab & "hinge", "LastSavedBy" & vbTab & "Bob", "LastSavedDate" & vbTab & "2026-03-04",
            "Subject" & vbTab & "Doors", "Title" & vbTab & "Hinge",
            "Property" & vbTab & "Hinge code" & vbTab & "Text" & vbTab & "7",
            "Configuration" & vbTab & "Small")
        Dim All As String = "<SW-File Name>;<SW-File Path>;<SW-Author>;<SW-Comments>;<SW-Created Date>;<SW-Keywords>;<SW-Last Saved By>;<SW-Last Saved Date>;<SW-Subject>;<SW-Title>;<SW-Configuration Name>"
        ' Follows the order of All: file name, the full path with '\' as FullName gives it, then
        ' the summary values. The configuration tag's slot after the last ';' is left open because
        ' it differs by level.
        Dim Expanded As String = "doc.SLDASM;" & Doc.Replace("/", "\") & ";Ann;Rev B;2026-01-02;hinge;Bob;2026-03-04;Doors;Hinge;"

        ' The name is expanded before matching: <SW-Title> is Hinge, so Hinge code, the only
        ' file-level property, is deleted.
        Assert.True(Run(Command.DeleteCustomProperty, Doc, "<SW-Title> code"))
        Assert.True(Run(Command.CreateOrUpdateCustomProperty, Doc, "<SW-Title> info", TextType, All))
        ' In configuration Small, both the name and the configuration tag in the value expand to
        ' Small.
        Assert.True(Run(Command.CreateOrUpdateConfigSpecificCustomProperty, Doc, "<SW-Configuration Name> info", TextType, All))
        ' The file-level property keeps the configuration tag as written.
        Assert.Equal({"Property|Hinge info|Text|" & Expanded & "<SW-Configuration Name>",
                      "Configuration|Small",
                      "Property|Small info|Text|" & Expanded & "Small"}, Lines(Doc, 8))
    End Sub

    <Fact>
    Public Sub ConfigSpecificCommandsLeaveDrawingsAlone()
        ' The same Finish sits at file level and in Sheet1, so a change to either would show.
        Dim Drawing As String = WriteFile("sheet.slddrw",
            "Property" & vbTab & "Finish" & vbTab & "Text" & vbTab & "Paint",
            "Configuration" & vbTab & "Sheet1",
            "Property" & vbTab & "Finish" & vbTab & "Text" & vbTab & "Paint")
        Dim Before As String() = Lines(Drawing)
        For Each Cmd As Command In {Command.DeleteConfigSpecificCustomProperty, Command.DeleteAllConfigSpecificCustomProperty, Command.CreateOrUpdateConfigSpecificCustomProperty, Command.RenameConfigSpecificCustomProperty}
            ' Each config-specific command reports success on the drawing even though the file
            ' stays the same.
            Assert.True(Run(Cmd, Drawing, "Finish", TextType, "Chrome"))
        Next
        Assert.Equal(Before, Lines(Drawing))
        ' File-level commands work on drawings too.
        Assert.True(Run(Command.RenameCustomProperty, Drawing, "Finish", TextType, "Coat"))
        Assert.Equal("Property|Coat|Text|Paint", Lines(Drawing)(0))
        Assert.True(Run(Command.DeleteAllCustomProperties, Drawing))
        Assert.Equal({"Configuration|Sheet1", "Property|Finish|Text|Paint"}, Lines(Drawing))
    End Sub

    <Fact>
    Public Sub NamesMatchWithoutRegardToCase()
        Assert.True(Run(Command.CreateOrUpdateCustomProperty, Part, "MATERIAL", TextType, "Alu"))
        Assert.True(Run(Command.DeleteConfigSpecificCustomProperty, Part, "finish"))
        ' MATERIAL updates Material and keeps the stored spelling, and finish removes Finish from
        ' both configurations.
        Assert.Equal({"Property|Material|Text|Alu", "Property|Mass|Number|12", "Configuration|Default", "Configuration|Long"}, Lines(Part, 2).Take(4))
    End Sub

    <Fact>
    Public Sub UnopenedOrUnsavedDocumentFailsTheTask()
        ' GetDocument fails on a missing file, so Run reports False.
        Assert.False(Run(Command.CreateOrUpdateCustomProperty, Path.Combine(Folder, "missing.sldprt"), "A", TextType, "1"))
        Dim Before As String() = Lines(Part)
        ' A document held open elsewhere cannot be written.
        Using Holder As New FileStream(Part, FileMode.Open, FileAccess.Read, FileShare.Read)
            ' The holder's FileShare.Read refuses Save's write open. Save turns the IOException
            ' into the Fail error.
            Assert.False(Run(Command.DeleteCustomProperty, Part, "Mass"))
        End Using
        File.SetAttributes(Part, FileAttributes.ReadOnly)
        ' Save sees the read-only attribute and returns its ReadOnly error before writing.
        Assert.False(Run(Command.DeleteCustomProperty, Part, "Mass"))
        ' None of the three failures changed the file. The held file was not emptied because Save
        ' opens it without truncating.
        Assert.Equal(Before, Lines(Part))
    End Sub

    <Fact>
    Public Sub InitStopsAtTheRefusingLicenceCheck()
        ' A fresh Execution_Class, without the injected application, meets GetApplication's
        ' refusal.
        Assert.False(New Execution_Class().Init())
        ' The log lands in Folder because the constructor put Folder into the default form's
        ' folder box.
        Assert.EndsWith("FATAL ERROR ACCESSING THE DLL RESOURCE" & vbLf, File.ReadAllText(Path.Combine(Folder, "Custom Properties log.LOG")))
    End Sub

End Class
