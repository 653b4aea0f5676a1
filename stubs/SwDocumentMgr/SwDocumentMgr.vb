' STAND-IN for the CAD vendor's document manager library, which no package registry serves and
' which needs COM. It holds only the members that Custom Properties Manager calls. Its licence
' check, SwDMClassFactory.GetApplication, always refuses; only tests and tries, behind that check,
' create a SwDMApplication with New.
'
' A stand-in document is a plain text file (.sldprt, .sldasm, .slddrw or .sldlfp), one entry a
' line, the fields of an entry separated by a tab:
'   Author<TAB>text           a summary field; likewise Comments, CreationDate, Keywords,
'                             LastSavedBy, LastSavedDate, Subject and Title
'   Configuration<TAB>name    starts a configuration (a drawing may have none)
'   Property<TAB>name<TAB>type<TAB>value
'                             a custom property (type Text, Date, Number or YesOrNo) of the
'                             configuration started last above it, or of the file before any
Imports System.IO
Imports System.Runtime.InteropServices

Namespace SolidWorks.Interop.swdocumentmgr

    Public Enum SwDmCustomInfoType
        swDmCustomInfoText = 1
        swDmCustomInfoDate
        swDmCustomInfoNumber
        swDmCustomInfoYesOrNo
    End Enum

    Public Enum SwDmDocumentType
        swDmDocumentUnknown
        swDmDocumentPart
        swDmDocumentAssembly
        swDmDocumentDrawing
    End Enum

    Public Enum SwDmDocumentOpenError
        swDmDocumentOpenErrorNone
        swDmDocumentOpenErrorFail
    End Enum

    Public Enum SwDmDocumentSaveError
        swDmDocumentSaveErrorNone
        swDmDocumentSaveErrorFail
        swDmDocumentSaveErrorReadOnly
    End Enum

    ''' <summary>
    ''' The document manager's licence check. No key is valid on this machine, so it always refuses.
    ''' </summary>
    <ProgId("SwDocumentMgr.SwDMClassFactory")>
    Public Class SwDMClassFactory
        Public Function GetApplication(LicenseKey As String) As SwDMApplication
            Return Nothing
        End Function
    End Class

    Public Class SwDMApplication
        ''' <summary>
        ''' Reads the whole file; a missing or unreadable one gives Nothing and the Fail error.
        ''' </summary>
        Public Function GetDocument(FullPathName As String, DocType As SwDmDocumentType, AllowReadOnly As Boolean, ByRef OpenError As SwDmDocumentOpenError) As SwDMDocument13
            Try
                GetDocument = New SwDMDocument13(FullPathName)
                OpenError = SwDmDocumentOpenError.swDmDocumentOpenErrorNone
            Catch ex As Exception
                OpenError = SwDmDocumentOpenError.swDmDocumentOpenErrorFail
                Return Nothing
            End Try
        End Function
    End Class

    ''' <summary>
    ''' The custom properties of a document or of one of its configurations. Names are matched
    ''' without regard to case, and the stored spelling is kept.
    ''' </summary>
    Public MustInherit Class CustomPropertyList
        Private Class CustomProperty
            Public Name As String
            Public Type As SwDmCustomInfoType
            Public Value As String
        End Class

        Private ReadOnly Properties As New List(Of CustomProperty)
        ' A file names a type without this prefix of the enum's names: Text, Date, Number, YesOrNo.
        Private Const TypePrefix As String = "swDmCustomInfo"

        Private Function Find(FieldName As String) As CustomProperty
            Return Properties.Find(Function(p) String.Equals(p.Name, FieldName, StringComparison.OrdinalIgnoreCase))
        End Function

        ''' <summary>Nothing when there are no properties.</summary>
        Public Function GetCustomPropertyNames() As String()
            If Properties.Count = 0 Then Return Nothing
            Return Properties.ConvertAll(Function(p) p.Name).ToArray()
        End Function

        Public Function GetCustomPropertyCount() As Integer
            Return Properties.Count
        End Function

        Public Function GetCustomProperty(FieldName As String, ByRef FieldType As SwDmCustomInfoType) As String
            Dim Prop As CustomProperty = Find(FieldName)
            If Prop Is Nothing Then Return Nothing
            FieldType = Prop.Type
            Return Prop.Value
        End Function

        ''' <summary>A stand-in document links no property, so LinkedTo is always empty.</summary>
        Public Function GetCustomPropertyValues(FieldName As String, ByRef FieldType As SwDmCustomInfoType, ByRef LinkedTo As String) As String
            LinkedTo = ""
            Return GetCustomProperty(FieldName, FieldType)
        End Function

        Public Function SetCustomProperty(FieldName As String, FieldValue As String) As Boolean
            Dim Prop As CustomProperty = Find(FieldName)
            If Prop Is Nothing Then Return False
            Prop.Value = FieldValue
            Return True
        End Function

        Public Function AddCustomProperty(FieldName As String, FieldType As SwDmCustomInfoType, FieldValue As String) As Boolean
            If Find(FieldName) IsNot Nothing Then Return False
            Properties.Add(New CustomProperty With {.Name = FieldName, .Type = FieldType, .Value = FieldValue})
            Return True
        End Function

        Public Function DeleteCustomProperty(FieldName As String) As Boolean
            Return Properties.Remove(Find(FieldName))
        End Function

        Friend Sub ReadPropertyLine(Fields As String())
            Properties.Add(New CustomProperty With {.Name = Fields(1), .Type = [Enum].Parse(GetType(SwDmCustomInfoType), TypePrefix & Fields(2)), .Value = Fields(3)})
        End Sub

        Friend Sub WritePropertyLines(Lines As List(Of String))
            For Each Prop As CustomProperty In Properties
                Lines.Add(String.Join(vbTab, "Property", Prop.Name, Prop.Type.ToString().Substring(TypePrefix.Length), Prop.Value))
            Next
        End Sub
    End Class

    Public Class SwDMDocument13
        Inherits CustomPropertyList

        Private ReadOnly Path As String
        Private ReadOnly Summary As New Dictionary(Of String, String)
        Public ReadOnly Property ConfigurationManager As New SwDMConfigurationMgr

        Friend Sub New(FullPathName As String)
            Path = FullPathName
            Dim Owner As CustomPropertyList = Me
            For Each Line As String In File.ReadAllLines(FullPathName)
                Dim Fields As String() = Line.Split(New Char() {vbTab(0)}, 4)
                Select Case Fields(0)
                    Case ""
                    Case "Configuration"
                        Dim Conf As New SwDMConfiguration10(Fields(1))
                        ConfigurationManager.Configurations.Add(Conf)
                        Owner = Conf
                    Case "Property"
                        Owner.ReadPropertyLine(Fields)
                    Case Else
                        Summary(Fields(0)) = Fields(1)
                End Select
            Next
        End Sub

        ''' <summary>The path with '\' between folders, as on the document manager's own system.</summary>
        Public ReadOnly Property FullName As String
            Get
                Return Path.Replace("/"c, "\"c)
            End Get
        End Property

        Private Function SummaryField(Name As String) As String
            Dim Value As String = ""
            Summary.TryGetValue(Name, Value)
            Return Value
        End Function

        Public ReadOnly Property Author As String
            Get
                Return SummaryField("Author")
            End Get
        End Property

        Public ReadOnly Property Comments As String
            Get
                Return SummaryField("Comments")
            End Get
        End Property

        Public ReadOnly Property CreationDate As String
            Get
                Return SummaryField("CreationDate")
            End Get
        End Property

        Public ReadOnly Property Keywords As String
            Get
                Return SummaryField("Keywords")
            End Get
        End Property

        Public ReadOnly Property LastSavedBy As String
            Get
                Return SummaryField("LastSavedBy")
            End Get
        End Property

        Public ReadOnly Property LastSavedDate As String
            Get
                Return SummaryField("LastSavedDate")
            End Get
        End Property

        Public ReadOnly Property Subject As String
            Get
                Return SummaryField("Subject")
            End Get
        End Property

        Public ReadOnly Property Title As String
            Get
                Return SummaryField("Title")
            End Get
        End Property

        ''' <summary>
        ''' Writes the document back to its file; a read-only file is left as it is, and one that
        ''' cannot be written, e.g. because it is in use, gives the Fail error.
        ''' </summary>
        Public Function Save() As SwDmDocumentSaveError
            If New FileInfo(Path).IsReadOnly Then Return SwDmDocumentSaveError.swDmDocumentSaveErrorReadOnly
            Dim Lines As New List(Of String)
            For Each Field As KeyValuePair(Of String, String) In Summary
                Lines.Add(Field.Key & vbTab & Field.Value)
            Next
            WritePropertyLines(Lines)
            For Each Conf As SwDMConfiguration10 In ConfigurationManager.Configurations
                Lines.Add("Configuration" & vbTab & Conf.Name)
                Conf.WritePropertyLines(Lines)
            Next
            Try
                ' Opened without truncating: Mono truncates a file that is in use before it refuses it.
                Using Stream As FileStream = File.OpenWrite(Path), Writer As New StreamWriter(Stream)
                    Stream.SetLength(0)
                    Lines.ForEach(AddressOf Writer.WriteLine)
                End Using
            Catch ex As IOException
                Return SwDmDocumentSaveError.swDmDocumentSaveErrorFail
            End Try
            Return SwDmDocumentSaveError.swDmDocumentSaveErrorNone
        End Function

        ''' <summary>Nothing stays open: GetDocument read the whole file.</summary>
        Public Sub CloseDoc()
        End Sub
    End Class

    Public Class SwDMConfigurationMgr
        Friend ReadOnly Configurations As New List(Of SwDMConfiguration10)

        Public Function GetConfigurationNames() As String()
            Return Configurations.ConvertAll(Function(c) c.Name).ToArray()
        End Function

        Public Function GetConfigurationByName(ConfigurationName As String) As SwDMConfiguration10
            Return Configurations.Find(Function(c) c.Name = ConfigurationName)
        End Function

        Public Function GetConfigurationCount() As Integer
            Return Configurations.Count
        End Function
    End Class

    Public Class SwDMConfiguration10
        Inherits CustomPropertyList

        Public ReadOnly Property Name As String

        Friend Sub New(ConfigurationName As String)
            Name = ConfigurationName
        End Sub
    End Class

End Namespace
