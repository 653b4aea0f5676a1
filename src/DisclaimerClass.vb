Option Explicit On

Public Class DisclaimerClass

    Private Shared TheRegistryKey As String
    Private Shared TheMacroName As String
    Private Shared CanStart As Boolean

    Public Shared ReadOnly Property DisclaimerAccepted() As Boolean
        Get
            Return CanStart
        End Get
    End Property

    Public Shared Property RegKey() As String
        Get
            Return TheRegistryKey
        End Get
        Set(ByVal value As String)
            TheRegistryKey = value
        End Set
    End Property

    Public Shared Property MacName() As String
        Get
            Return TheMacroName
        End Get
        Set(ByVal value As String)
            TheMacroName = value
        End Set
    End Property

    ''' <summary>
    ''' Set RegKey and MacName before constructing, because the registry check and any dialog run
    ''' inside this constructor.
    ''' </summary>
    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.

        DoJob()
    End Sub

    Public Sub ButtonAccept_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAccept.Click
        Try
            ' A failed write is ignored, so acceptance holds for this run but is asked again next
            ' time.
            My.Computer.Registry.SetValue(TheRegistryKey, TheMacroName, "Accepted")
        Catch ex As Exception
        End Try

        CanStart = True

        Me.Close()
    End Sub

    Public Sub ButtonDecline_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonDecline.Click
        Try
            My.Computer.Registry.SetValue(TheRegistryKey, TheMacroName, "Declined")
        Catch ex As Exception
        End Try

        CanStart = False

        Me.Close()
    End Sub

    Public Sub DoJob()
        ' A missing key or value reads as Nothing and shows the dialog, as does a stored
        ' "Declined".
        If Not My.Computer.Registry.GetValue(TheRegistryKey, TheMacroName, Nothing) = "Accepted" Then
            Me.ShowDialog()
        Else
            CanStart = True
        End If
    End Sub

End Class
