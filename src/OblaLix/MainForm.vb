' Windows Forms main window whose fields hold the program's working state: file and directory path
' lists, binding sources, data tables, thumbnail sizes and string status values. The fields are
' filled by their initializers in declaration order when the form is built, and then the
' constructor calls InitializeComponent. Dispose later releases the component container before the
' base form.
Imports OblaLix
Namespace OblaLix
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    Dim _genFunctions As New GenFunctions
    Dim _options As New Options
    Dim _folderImageList As New ImageList
    Dim _smallImageList As New ImageList
    Dim _thumbnailWidth As Integer = 32
    Dim _thumbnailHeight As Integer = 32
    Dim _fileBindingSource As New BindingSource
    Dim _fileList As New List(Of String)
    Dim _directoryBindingSource As New BindingSource
    Dim _availableFilePaths As New List(Of String)
    Dim _selectedDirectoryPaths As New List(Of String)

    Public NewSave As New DataSet("Stats")
    Private _resultTable As New DataTable
    Private _resultBindingSource As New BindingSource
    Private _copyReportTable As New DataTable
    Public thlevel1 As String = ""
    Public thlevel2 As String = ""
    Public thlevel3 As String = ""
    Public thlevel4 As String = ""
    Public thlevel5 As String = ""
    Private _level1Value As String = ""
    Private _level2Value As String = ""
    Private _level3Value As String = ""
    Private _inputPath As String = ""
    Private _backupPath As String = ""
    Private _currentLevel As String = "reg3"
    Private _previousLevel As String = ""
    ''' <summary>
    ''' The integer 0 converts to False, so this flag starts cleared, as does _treeResultLoaded.
    ''' </summary>
    Public _configFlag As Boolean = 0
    Private _errorMessage As String = ""
    Private _availableFilesStatus As String = "savepassword"
    Private _activeFolderPath As String = "strLimitSP"
    Private _filesTable As New DataTable
    Private _treeResultTable As New DataTable
    Private _folderViewTable As New DataTable
    Private _selectedColumnIndex As Integer = 32
    Private _currentAction As String = ""
    Private _copyBuffer As String = ""
    Private _cutBuffer As String = ""
    Private _treeResultLoaded As Boolean = 0
    Public thmydrivecapacity As Int64 = 0
    Public thmydrivetype As String = ""
    Public thfilelimit As Long = 0

    ''' <summary>
    ''' Initializers run top to bottom, so _genFunctions must stay declared above this line, or the
    ''' call would run on Nothing.
    ''' </summary>
    Public DecodeKey As String = CType(_genFunctions.getMacAddress, String)
    Dim _startUpFunctions As New StartUpFunctions
    Dim _runningTotal As Int64 = 0

    Private _pendingFiles As New List(Of String)
    Private _checkedItems As New List(Of String)
    Private _duplicatePaths As New List(Of String)
    Public thcurrentbackgroundprogress As String = ""
    Private _currentTaskName As String = ""
    Private _sortMode As String = ""
    Private _analysisStatus As String = "remistakathe"
    Private _loadingDirectoriesText As String = "kostakathe"
    ''' <summary>
    ''' Registry.GetValue returns Nothing when the key or the value is absent, so Reg can be Nothing
    ''' and its users must allow for that.
    ''' </summary>
    Public Reg As String = CType(My.Computer.Registry.GetValue(AssemblyMetadata.ResourceStrings.ReadString(1014), AssemblyMetadata.ResourceStrings.ReadString(1099), Nothing), String)

    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base form dispose even if releasing the components throws.
        Try
            ' Components are released only on an explicit Dispose call, not during finalization.
            If disposing Then
                If _components IsNot Nothing Then
                    _components.Dispose()
                End If
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
End Namespace
