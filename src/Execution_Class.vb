' Applies one custom-property command to a single SolidWorks file through the Document Manager
' API. Init creates the Document Manager application object once; then RunTheJobForFile stores the
' path, name, type and value in fields, opens the document into swDoc, dispatches on the command,
' and saves and closes the document. The command helpers take no parameters: they read those
' fields and swDoc, so they only make sense between GetDocument and SaveAndCloseDoc.
' Caller-supplied names and values are expanded by updateStringWithSpecialFields, and
' configuration-level commands expand them again for each configuration. Existence checks compare
' names lower-cased, and progress is reported through WriteLog.
Imports System.IO
Imports SolidWorks.Interop.swdocumentmgr


Public Class Execution_Class
    ''' <summary>
    ''' Per-file inputs overwritten on each RunTheJobForFile call. GetFileType derives the document
    ''' type from the extension of swDocFullPath.
    ''' </summary>
    Private swDocFullPath As String
    Private swPropName As String
    ''' <summary>
    ''' For create commands this is the property value. For rename commands it is the new property
    ''' name.
    ''' </summary>
    Private swPropValue As String
    ''' <summary>
    ''' Type given to newly added properties. Existing properties keep their type when updated,
    ''' because SetCustomProperty is called without it.
    ''' </summary>
    Private swPropType As SwDmCustomInfoType
    Private Classfac As SwDMClassFactory
    ''' <summary>
    ''' Only assigned by Init, so Init must return True before any RunTheJobForFile call.
    ''' </summary>
    Private swDocMgr As SwDMApplication
    ''' <summary>
    ''' Document opened for the current file and shared by every command helper. SaveAndCloseDoc
    ''' closes it, or RunTheJobForFile does so after a failed open.
    ''' </summary>
    Private swDoc As SwDMDocument13

    ''' <summary>
    ''' The ConfigSpecific and CopyAll commands touch the properties of every configuration. The
    ''' other commands touch only the document-level properties.
    ''' </summary>
    Enum EnumCommand
        DeleteCustomProperty
        DeleteConfigSpecificCustomProperty
        DeleteAllCustomProperties
        DeleteAllConfigSpecificCustomProperty
        CreateOrUpdateCustomProperty
        CreateOrUpdateConfigSpecificCustomProperty
        RenameCustomProperty
        RenameConfigSpecificCustomProperty
        CopyAllCustomProperty
    End Enum


    Public Function Init() As Boolean
        ' Under Resume Next, a failing CreateObject or GetApplication leaves swDocMgr as Nothing
        ' instead of throwing. The check below then reports the failure as False.
        On Error Resume Next
        Classfac = CreateObject("SwDocumentMgr.SwDMClassFactory")
        swDocMgr = Classfac.GetApplication("YOUR_DOCUMENT_MANAGER_LICENSE_KEY")
        If swDocMgr Is Nothing Then
            WriteLog("FATAL ERROR ACCESSING THE DLL RESOURCE")
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Returns True only when the command succeeded and the save succeeded. The document is saved
    ''' even for commands that did nothing. Example: RenameConfigSpecificCustomProperty on a .slddrw
    ''' file skips the rename, saves, and returns True when the save works.
    ''' </summary>
    Public Function RunTheJobForFile(Cmd As EnumCommand, FilePath As String, PropName As String, PropType As SwDmCustomInfoType, PropValue As String) As Boolean
        Dim Result As Boolean

        swDocFullPath = FilePath
        swPropName = PropName
        swPropValue = PropValue
        swPropType = PropType
        ' Any open result other than None stops here without saving; a document that was returned
        ' anyway is closed. SaveAndCloseDoc is only reached with an opened swDoc.
        If GetDocument() <> SwDmDocumentOpenError.swDmDocumentOpenErrorNone Then
            If swDoc IsNot Nothing Then swDoc.CloseDoc()
            Return False
        End If
        Select Case Cmd
            Case EnumCommand.DeleteCustomProperty
                Result = DeleteCustomProperty()
            Case EnumCommand.DeleteAllCustomProperties
                Result = DeleteALLCustomProperties()
            Case EnumCommand.DeleteConfigSpecificCustomProperty
                ' For drawings, every configuration-level command is skipped and counted as
                ' success. The file still goes through SaveAndCloseDoc.
                If GetFileType() <> SwDmDocumentType.swDmDocumentDrawing Then Result = DeleteConfigSpecificCustomProperty() Else Result = True
            Case EnumCommand.DeleteAllConfigSpecificCustomProperty
                If GetFileType() <> SwDmDocumentType.swDmDocumentDrawing Then Result = DeleteALLConfigSpecificCustomProperties() Else Result = True
            Case EnumCommand.CreateOrUpdateCustomProperty
                Result = CreateOrUpdateCustomProperty()
            Case EnumCommand.CreateOrUpdateConfigSpecificCustomProperty
                If GetFileType() <> SwDmDocumentType.swDmDocumentDrawing Then Result = CreateOrUpdateSpecificCustomProperty() Else Result = True
            Case EnumCommand.RenameCustomProperty
                Result = RenameCustomProperty()
            Case EnumCommand.RenameConfigSpecificCustomProperty
                If GetFileType() <> SwDmDocumentType.swDmDocumentDrawing Then Result = RenameConfigSpecificCustomProperty() Else Result = True
            Case EnumCommand.CopyAllCustomProperty
                Result = CopyAllCustomProperty()
            ' An integer cast to EnumCommand outside the defined values lands here. The file is
            ' still saved and closed, and False is returned.
            Case Else
                Result = False
        End Select
        ' Save and close run whatever the command returned, so any changes made before a failure
        ' are still saved. SaveAndCloseDoc returns False on any save error.
        If SaveAndCloseDoc() And Result Then Return True Else Return False
    End Function
    Private Function GetDocument() As SwDmDocumentOpenError
        On Error Resume Next
        Dim Result As SwDmDocumentOpenError
        ' The document type passed in comes from the extension. An unsupported extension passes
        ' swDmDocumentUnknown to the Document Manager.
        swDoc = swDocMgr.GetDocument(swDocFullPath, GetFileType(), False, Result)
        WriteLog("   Getting document " & swDocFullPath & " Error " & Result)
        ' Both branches return the same code. The Fail case only adds an explanatory log line;
        ' RunTheJobForFile decides what to do with any non-None value.
        If Result = SwDmDocumentOpenError.swDmDocumentOpenErrorFail Then
            WriteLog("       File failed to open. Reasons could be related to permissions or the file is in use by some other application or the file does not exist")
            Return Result
        End If
        Return Result
    End Function

    ''' <summary>
    ''' Maps the extension case-insensitively. Example: "Bracket.SLDASM" gives ".sldasm", which maps
    ''' to Assembly. A missing or unsupported extension yields Unknown. RunTheJobForFile calls this
    ''' again for each configuration-level command check.
    ''' </summary>
    Private Function GetFileType() As SwDmDocumentType
        On Error Resume Next
        Dim Info As New FileInfo(swDocFullPath)
        Select Case LCase(Info.Extension)
            Case ".sldprt"
                Return SwDmDocumentType.swDmDocumentPart
            Case ".sldasm"
                Return SwDmDocumentType.swDmDocumentAssembly
            Case ".slddrw"
                Return SwDmDocumentType.swDmDocumentDrawing
            Case Else
                Return SwDmDocumentType.swDmDocumentUnknown
        End Select
    End Function

    ''' <summary>
    ''' swDoc is not cleared after CloseDoc. The next GetDocument call reassigns it.
    ''' </summary>
    Private Function SaveAndCloseDoc() As Boolean
        On Error Resume Next
        ' Only a save without error counts as success. The document is closed on both paths.
        If swDoc.Save() = SwDmDocumentSaveError.swDmDocumentSaveErrorNone Then
            swDoc.CloseDoc()
            Return True
        Else
            swDoc.CloseDoc()
            Return False
        End If
    End Function

    ''' <summary>
    ''' The ListBox serves only as a collection of lower-cased names, making the existence check
    ''' case-insensitive. A property that is absent counts as success, so repeating the delete on
    ''' the same file still returns True.
    ''' </summary>
    Private Function DeleteCustomProperty() As Boolean
        On Error Resume Next
        Dim Result As Boolean = False
        Dim LBoxW As New ListBox
        Dim Name As String = updateStringWithSpecialFields(swPropName, swDoc, Nothing)
        For Each Val As String In swDoc.GetCustomPropertyNames()
            LBoxW.Items.Add(LCase(Val))
        Next
        If LBoxW.Items.Contains(LCase(Name)) Then
            Result = swDoc.DeleteCustomProperty(Name)
            WriteLog("       Deleting Custom Property " & Name & " Completed=" & Result)
        Else
            Result = True
            WriteLog("       Deleting Custom Property " & Name & ". The property does not exists")
        End If
        Return Result
    End Function

    ''' <summary>
    ''' The count is read before anything is deleted, and success means every counted property was
    ''' deleted. Example: 5 properties with one failed delete gives 4 ≠ 5, so the result is False. A
    ''' document with no properties deletes nothing and compares 0 with 0, giving True.
    ''' </summary>
    Private Function DeleteALLCustomProperties() As Boolean
        On Error Resume Next
        Dim NumberCustomProp As Short = swDoc.GetCustomPropertyCount()
        Dim DeletedProperty As Short = 0
        Dim Result As Boolean = False
        If Not swDoc.GetCustomPropertyNames() Is Nothing Then
            For Each Property_Name As String In swDoc.GetCustomPropertyNames()
                If swDoc.DeleteCustomProperty(Property_Name) Then
                    WriteLog("       Deleting Custom Property " & Property_Name & " succeeds")
                    DeletedProperty += 1
                Else
                    WriteLog("       Deleting Custom Property " & Property_Name & " fails")
                End If
            Next
        Else
            WriteLog("       No Custom Properties found")
        End If
        If DeletedProperty = NumberCustomProp Then Result = True Else Result = False
        Return Result
    End Function

    ''' <summary>
    ''' The name is expanded per configuration, so a name containing &lt;SW-Configuration Name&gt;
    ''' targets a different property in each configuration. Only configurations that contain the
    ''' name are counted. Example: 3 configurations, 2 containing it, 1 delete failing gives Total 2
    ''' and Deleted 1, so the result is False. If no configuration has the name, the result is 0 =
    ''' 0, so True.
    ''' </summary>
    Private Function DeleteConfigSpecificCustomProperty() As Boolean
        On Error Resume Next
        Dim swConf As SwDMConfiguration10
        Dim Result As Boolean = False
        Dim swConfMgr As SwDMConfigurationMgr
        Dim LBoxW As New ListBox
        Dim TotalPropNumber As Short = 0
        Dim DeletedPropNumber As Short = 0
        Dim Deleted As Boolean
        Dim Name As String

        swConfMgr = swDoc.ConfigurationManager
        For Each Val As String In swConfMgr.GetConfigurationNames
            Name = updateStringWithSpecialFields(swPropName, swDoc, Val)
            WriteLog("       Getting Configuration " & Val)
            swConf = swConfMgr.GetConfigurationByName(Val)
            ' The ListBox is reused across configurations. Without Clear, a name found in an
            ' earlier configuration would count as present in the current one.
            LBoxW.Items.Clear()
            For Each Val1 As String In swConf.GetCustomPropertyNames()
                LBoxW.Items.Add(LCase(Val1))
            Next
            If LBoxW.Items.Contains(LCase(Name)) Then
                TotalPropNumber += 1
                Deleted = swConf.DeleteCustomProperty(Name)
                If Deleted Then DeletedPropNumber += 1
                WriteLog("           Deleting " & Name & " Completed=" & Deleted)
            Else
                WriteLog("           Deleting " & Name & " The property does not exists")
            End If
        Next
        If TotalPropNumber = DeletedPropNumber Then Result = True Else Result = False
        Return Result
    End Function

    ''' <summary>
    ''' Counts and deletions are summed over all configurations, and one failure anywhere makes the
    ''' result False. Example: configurations holding 2 and 3 properties, all deleted, give 5 = 5,
    ''' so True. CopyAllCustomProperty also calls this as its first step.
    ''' </summary>
    Private Function DeleteALLConfigSpecificCustomProperties() As Boolean
        On Error Resume Next
        Dim swConfMgr As SwDMConfigurationMgr
        Dim swConf As SwDMConfiguration10
        ' Long is used here, whereas the document-level variant counts in Short.
        Dim NumberCustomProp, DeletedProp As Long
        Dim Result As Boolean = False

        swConfMgr = swDoc.ConfigurationManager
        For Each Cf_Name As String In swConfMgr.GetConfigurationNames
            WriteLog("       Getting Configuration " & Cf_Name)
            swConf = swConfMgr.GetConfigurationByName(Cf_Name)
            NumberCustomProp += swConf.GetCustomPropertyCount
            If swConf.GetCustomPropertyNames IsNot Nothing Then
                For Each Property_Name As String In swConf.GetCustomPropertyNames()
                    If swConf.DeleteCustomProperty(Property_Name) = True Then
                        WriteLog("           Deleting  " & Property_Name & " succeeds")
                        DeletedProp += 1
                    Else
                        WriteLog("           Deleting  " & Property_Name & " Fails")
                    End If
                Next
            Else
                WriteLog("           No custom properties present in this configuration")
            End If
        Next
        If DeletedProp = NumberCustomProp Then Result = True Else Result = False
        Return Result
    End Function

    ''' <summary>
    ''' Name and value are expanded without a configuration name, so &lt;SW-Configuration Name&gt;
    ''' stays literal here. An equal current value only logs. A different value goes through
    ''' SetCustomProperty, keeping the existing type. An absent name is added with swPropType.
    ''' </summary>
    Private Function CreateOrUpdateCustomProperty() As Boolean
        On Error Resume Next
        Dim swCustPropValOrig As SwDmCustomInfoType
        Dim LBoxW As New ListBox
        Dim Added As Boolean
        Dim Name As String
        Dim SpecVal As String
        Dim Val As String

        Name = updateStringWithSpecialFields(swPropName, swDoc, Nothing)
        SpecVal = updateStringWithSpecialFields(swPropValue, swDoc, Nothing)
        For Each Val In swDoc.GetCustomPropertyNames()
            LBoxW.Items.Add(LCase(Val))
        Next
        If LBoxW.Items.Contains(LCase(Name)) Then
            'Property Present
            If swDoc.GetCustomProperty(Name, swCustPropValOrig) = SpecVal Then
                WriteLog("       Custom Property " & Name & " with value " & SpecVal & " is already set")
            Else
                If LBoxW.Items.Contains(LCase(Name)) And swDoc.GetCustomProperty(Name, swCustPropValOrig) <> SpecVal Then
                    'Update property
                    swDoc.SetCustomProperty(Name, SpecVal)
                    WriteLog("       Updating Custom Property " & Name & " with value " & SpecVal)
                End If
            End If
        Else
            'Property absent
            Added = swDoc.AddCustomProperty(Name, swPropType, SpecVal)
            WriteLog("       Creating Custom Property " & Name & " with value " & SpecVal & " Result= " & Added)
        End If

        For Each Val In swDoc.GetCustomPropertyNames()
            LBoxW.Items.Add(LCase(Val))
        Next
        If LBoxW.Items.Contains(LCase(Name)) Then Return True Else Return False
    End Function

    ''' <summary>
    ''' Renaming is done as read value and type, delete, then add under NewName, so the read has to
    ''' come first. NewName comes from PropValue. Only the first case-insensitive match is renamed.
    ''' When no property matches, the result stays False.
    ''' </summary>
    Private Function RenameCustomProperty() As Boolean
        On Error Resume Next
        Dim Result As Boolean = False

        Dim swCPVal As String = Nothing
        Dim swCPType As SwDmCustomInfoType
        Dim Name As String
        Dim NewName As String

        Name = updateStringWithSpecialFields(swPropName, swDoc, Nothing)
        NewName = updateStringWithSpecialFields(swPropValue, swDoc, Nothing)

        For Each cp As String In swDoc.GetCustomPropertyNames()
            If LCase(cp) = LCase(Name) Then
                swCPVal = swDoc.GetCustomProperty(cp, swCPType)
                ' Result is overwritten by the next line, so the returned value reflects only the
                ' AddCustomProperty outcome.
                Result = swDoc.DeleteCustomProperty(Name)
                Result = swDoc.AddCustomProperty(NewName, swCPType, swCPVal)
                WriteLog("       Renaming " & Name & " to " & NewName & " Completed=" & Result)
                Exit For
            End If
        Next
        Return Result
    End Function

    ''' <summary>
    ''' This has no On Error Resume Next, unlike the other commands, so a Document Manager exception
    ''' reaches the caller. Name and NewName are expanded for each configuration, and Result
    ''' holds the outcome of the last configuration that had the property.
    ''' </summary>
    Private Function RenameConfigSpecificCustomProperty() As Boolean
        Dim Result As Boolean = False

        Dim swCPVal As String

        Dim Name As String
        Dim NewName As String

        For Each swVar As String In swDoc.ConfigurationManager.GetConfigurationNames
            Name = updateStringWithSpecialFields(swPropName, swDoc, swVar)
            NewName = updateStringWithSpecialFields(swPropValue, swDoc, swVar)
            Dim swConf As SwDMConfiguration10 = swDoc.ConfigurationManager.GetConfigurationByName(swVar)
            Dim swCpropNames As String() = swConf.GetCustomPropertyNames()
            ' A configuration without custom properties returns Nothing here. The check keeps the
            ' For Each below from running over Nothing, which would throw, since this method has
            ' no error handler.
            If IsNothing(swCpropNames) = False Then
                Dim IsVariableIncluded As Boolean = False
                For Each Val As Object In swCpropNames
                    If LCase(Val) = LCase(Name) Then
                        swCPVal = swConf.GetCustomProperty(Name, swPropType)
                        Result = swConf.DeleteCustomProperty(Name)
                        Result = swConf.AddCustomProperty(NewName, swPropType, swCPVal)
                        IsVariableIncluded = True
                        WriteLog("       Renaming " & Name & " to " & NewName & " for " & swConf.Name & " Completed=" & Result)
                        Exit For
                    End If
                Next
                If IsVariableIncluded = False Then
                    WriteLog("       Renaming " & Name & " to " & NewName & " for " & swConf.Name & " Completed= This Configuration does not contain the specified custom property")
                End If
            Else
                WriteLog("       Renaming " & Name & " to " & NewName & " for " & swConf.Name & " Completed= This Configuration does not contain any custom property")
            End If
        Next
        Return Result
    End Function

    ''' <summary>
    ''' Success requires the expanded name to be present in every configuration afterwards. Each
    ''' counted configuration adds one, and the total is compared with the configuration count.
    ''' Example: 4 configurations with the property ending up in 3 gives False. A new ListBox is
    ''' made for each configuration, so no Clear is needed.
    ''' </summary>
    Private Function CreateOrUpdateSpecificCustomProperty() As Boolean
        On Error Resume Next
        Dim swConf As SwDMConfiguration10
        Dim swConfMgr As SwDMConfigurationMgr
        Dim swPropCfgCountVal As Short = 0
        ' Read once before the loop. It is the target that swPropCfgCountVal must reach.
        Dim swDocCfgCountVal As Short = swDoc.ConfigurationManager.GetConfigurationCount
        swConfMgr = swDoc.ConfigurationManager
        For Each Cf_Name As String In swConfMgr.GetConfigurationNames
            Dim Name As String = updateStringWithSpecialFields(swPropName, swDoc, Cf_Name)
            Dim SpecVal As String = updateStringWithSpecialFields(swPropValue, swDoc, Cf_Name)
            swConf = swConfMgr.GetConfigurationByName(Cf_Name)
            Dim LBoxW As New ListBox
            For Each Val As String In swConf.GetCustomPropertyNames()
                LBoxW.Items.Add(LCase(Val))
            Next
            Dim Added As Boolean

            If LBoxW.Items.Contains(LCase(Name)) Then
                'Property Present
                If swConf.GetCustomPropertyValues(Name, Nothing, "Linked") = SpecVal Then
                    WriteLog("       Custom Property " & Name & " with value " & SpecVal & " is already set in " & swConf.Name)
                Else
                    If swConf.GetCustomProperty(Name, Nothing) <> SpecVal Then
                        'Update property
                        swConf.SetCustomProperty(Name, SpecVal)
                        WriteLog("       Updating Custom Property " & Name & " with value " & SpecVal & " in " & swConf.Name)
                    End If
                End If
            Else
                'Property absent
                Added = swConf.AddCustomProperty(Name, swPropType, SpecVal)
                WriteLog("       Creating Custom Property " & Name & " with value " & SpecVal & " in " & swConf.Name & " Result= " & Added)
            End If
            For Each Val As String In swConf.GetCustomPropertyNames()
                LBoxW.Items.Add(LCase(Val))
            Next
            If LBoxW.Items.Contains(LCase(Name)) Then
                swPropCfgCountVal += 1
            End If
        Next
        If swPropCfgCountVal = swDocCfgCountVal Then Return True Else Return False
    End Function

    ''' <summary>
    ''' Clears every configuration's custom properties first, then copies each document-level
    ''' property, with its value and type, into every configuration. Result starts as the outcome of
    ''' the deletion and becomes False if any single add fails.
    ''' </summary>
    Private Function CopyAllCustomProperty() As Boolean
        On Error Resume Next
        Dim swPropValOrig As Integer
        Dim swCustomPropertiesValue As Object
        Dim swConfMgr As SwDMConfigurationMgr
        Dim swConf As SwDMConfiguration10
        Dim swCustPropValue As String

        Dim Deleted = DeleteALLConfigSpecificCustomProperties()
        Dim Result As Boolean = Deleted
        swConfMgr = swDoc.ConfigurationManager
        For Each Cf_Name As String In swConfMgr.GetConfigurationNames
            swConf = swConfMgr.GetConfigurationByName(Cf_Name)
            'Copia di tutti le proprietà personalizzate
            swCustomPropertiesValue = swDoc.GetCustomPropertyNames()
            ' With no document-level properties, Exit Function returns the default False. The
            ' configuration properties have already been deleted by then, and RunTheJobForFile
            ' still saves the file.
            If IsNothing(swCustomPropertiesValue) Then Exit Function
            For Each swCPName As Object In swCustomPropertiesValue
                swCustPropValue = swDoc.GetCustomProperty(swCPName, swPropValOrig)
                If Not swConf.AddCustomProperty(swCPName, swPropValOrig, swCustPropValue) Then Result = False
            Next
        Next
        Return Result
    End Function

    ''' <summary>
    ''' Each placeholder is detected in the original string but replaced in the working copy. The
    ''' Contains and Replace calls are case-sensitive, so "&lt;sw-title&gt;" stays unchanged.
    ''' Example: "&lt;SW-File Name&gt;" with FullName "D:\Parts\Bracket.SLDPRT" becomes
    ''' "Bracket.SLDPRT", with the extension kept. A Nothing input raises NullReferenceException at
    ''' the first Contains, since this method has no error handler.
    ''' </summary>
    Private Function updateStringWithSpecialFields(ByVal strg_OriginalValue As String, ByVal swDocMgrDoc As SwDMDocument13, ByVal strg_CfgName As String) As String

        Dim strg_NewValue As String

        strg_NewValue = strg_OriginalValue

        If strg_OriginalValue.Contains("<SW-File Name>") Then
            ' The last segment after splitting on backslash is the file name. A path without a
            ' backslash yields the whole path.
            Dim strg_NameParts As Array = Split(swDocMgrDoc.FullName, "\")
            strg_NewValue = Replace(strg_NewValue, "<SW-File Name>", strg_NameParts(UBound(strg_NameParts)))
        End If

        If strg_OriginalValue.Contains("<SW-Author>") Then
            strg_NewValue = Replace(strg_NewValue, "<SW-Author>", swDocMgrDoc.Author)
        End If

        If strg_OriginalValue.Contains("<SW-Comments>") Then
            strg_NewValue = Replace(strg_NewValue, "<SW-Comments>", swDocMgrDoc.Comments)
        End If

        If strg_OriginalValue.Contains("<SW-Created Date>") Then
            strg_NewValue = Replace(strg_NewValue, "<SW-Created Date>", swDocMgrDoc.CreationDate)
        End If

        If strg_OriginalValue.Contains("<SW-File Path>") Then
            strg_NewValue = Replace(strg_NewValue, "<SW-File Path>", swDocMgrDoc.FullName)
        End If

        If strg_OriginalValue.Contains("<SW-Keywords>") Then
            strg_NewValue = Replace(strg_NewValue, "<SW-Keywords>", swDocMgrDoc.Keywords)
        End If

        If strg_OriginalValue.Contains("<SW-Last Saved By>") Then
            strg_NewValue = Replace(strg_NewValue, "<SW-Last Saved By>", swDocMgrDoc.LastSavedBy)
        End If

        If strg_OriginalValue.Contains("<SW-Last Saved Date>") Then
            strg_NewValue = Replace(strg_NewValue, "<SW-Last Saved Date>", swDocMgrDoc.LastSavedDate)
        End If

        If strg_OriginalValue.Contains("<SW-Subject>") Then
            strg_NewValue = Replace(strg_NewValue, "<SW-Subject>", swDocMgrDoc.Subject)
        End If

        If strg_OriginalValue.Contains("<SW-Title>") Then
            strg_NewValue = Replace(strg_NewValue, "<SW-Title>", swDocMgrDoc.Title)
        End If


        ' Document-level callers pass Nothing, which leaves <SW-Configuration Name> in the text
        ' unexpanded.
        If Not strg_CfgName Is Nothing Then
            If strg_OriginalValue.Contains("<SW-Configuration Name>") Then
                strg_NewValue = Replace(strg_NewValue, "<SW-Configuration Name>", strg_CfgName)
            End If
        End If


        Return strg_NewValue

    End Function

    ''' <summary>
    ''' Forwards to ApplicationMainForm.Logfile. Resume Next swallows logging errors, so a logging
    ''' failure does not interrupt the calling command.
    ''' </summary>
    Private Sub WriteLog(ByVal Val As String)
        On Error Resume Next
        ApplicationMainForm.Logfile(Val)
    End Sub
End Class
