' A dialog for choosing a folder from a tree loaded from the database, under an affiliate code and
' a root path read from the cabinet parameters. On load, if no affiliate code is set, a search
' dialog asks for one. The tree is then filled, bound, expanded and given a default selection, and
' the root path is fetched. Selecting a node keeps PathFolder in step, and FullPath joins root,
' code and folder when the caller reads it. A separate password dialog can store a password and a
' flag on the form.
Imports System.ComponentModel
Imports System.IO
Imports Miridor.Common
Imports Miridor.Common.Library
Imports System.Windows.Forms
Imports System.Reflection.Assembly
Imports TopSystem.Windows.Forms
Imports System.Linq
Public Class ShowTree
    Private _dsTree As New DataSet
    Private _pathFolder As String
    Private _aff_code As String
    Private _pathRoot As String
    Private _password As String
    Private _isPassword As Boolean = False
    Private _sysdep As String
    Property PathFolder() As String
        Get
            Return _pathFolder
        End Get
        Set(ByVal value As String)
            _pathFolder = value

        End Set
    End Property

    Property aff_code() As String
        Get
            Return _aff_code
        End Get
        Set(ByVal value As String)
            _aff_code = value
        End Set
    End Property
    ''' <summary>
    ''' No separator is added after PathFolder because the selection handlers already end it in a
    ''' backslash. pathRoot stays unset until getPath has run during Load.
    ''' </summary>
    ReadOnly Property FullPath() As String
        Get
            Return pathRoot & "\" & aff_code & "\" & PathFolder
        End Get
    End Property
    Property pathRoot() As String
        Get
            Return _pathRoot
        End Get
        Set(ByVal value As String)
            _pathRoot = value
        End Set
    End Property
    Property password() As String
        Get
            Return _password
        End Get
        Set(ByVal value As String)
            _password = value
        End Set
    End Property
    Property isPassword() As Boolean
        Get
            Return _isPassword
        End Get
        Set(ByVal value As Boolean)
            _isPassword = value
        End Set
    End Property
    Property SysDep() As String
        Get
            Return _sysdep
        End Get
        Set(ByVal value As String)
            _sysdep = value
        End Set
    End Property


    Private Sub ShowTree_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' If the search dialog is cancelled, aff_code stays empty, and FullPath then holds an
        ' empty segment, as in "root\\folder\".
        If String.IsNullOrEmpty(aff_code) Then


            Dim frm As New TopSystem.Windows.Forms.FrmDbSearch()
            frm.PsName = "AVOWORD-AFF"
            frm.value = aff_code
            frm.Lg = "FR"
            frm.SysDep = SysDep
            If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                aff_code = frm.result("aff_Code").Trim
            End If
            frm.Dispose()
        End If

        ' FillTree must come before BuildTree, which binds whatever _dsTree holds at that moment.
        FillTree()
        BuildTree()
        TrvFolders.ExpandAll()
        If TrvFolders.Nodes.Count > 0 Then TrvFolders.SelectedNode = TrvFolders.Nodes(0)
        getPath()

    End Sub
   
    Private Sub TrvFolders_AfterSelect(sender As Object, e As TreeViewEventArgs)
        PathFolder = String.Format("{0}\", e.Node.FullPath)
    End Sub
    Private Sub TrvFolders_TreeViewSelectionChanged(sender As Object, ev As TreeViewEventArgs) Handles TrvFolders.TreeViewSelectionChanged
        PathFolder = String.Format("{0}\", ev.Node.FullPath)
    End Sub
   
    ''' <summary>
    ''' The control builds the hierarchy from the idt_Code key and the idt_Relation relation, and
    ''' shows idt_Lib as node text. Node full paths are therefore made of idt_Lib labels.
    ''' </summary>
    Private Sub BuildTree()
       
        TrvFolders.DataSource = _dsTree
        TrvFolders.KeyName = "idt_Code"
        TrvFolders.RelationName = "idt_Relation"
        TrvFolders.ValueName = "idt_Lib"
        TrvFolders.DataBind()
    End Sub

    Private Sub FillTree()

        ' This replaces the empty DataSet created with the field, so a second call would rebind
        ' fresh rows.
        _dsTree = Common.Db.ExecuteDataSet(CommandType.StoredProcedure, "[dbo].[idt_GetTree]")
    End Sub
    ''' <summary>
    ''' If GetParam throws, the assignment is skipped, pathRoot keeps its previous value, and the
    ''' caller gets an empty string.
    ''' </summary>
    Public Function getPath() As String
        Try
            pathRoot = CabinetParamHelper.GetParam(Common.Db, "Path", "Path_Intradoc")
            Return pathRoot
        Catch ex As Exception
            Return ""
        End Try
    End Function
    
    Private Sub btCancel_Click(sender As Object, e As EventArgs) Handles btCancel.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
        Close()
    End Sub

    Private Sub BtPassword_Click(sender As Object, e As EventArgs) Handles BtPassword.Click
        Dim pwd As New FrmPwd
        AddHandler pwd.FormClosing, AddressOf closingpwd
        pwd.ShowDialog()
        pwd.Dispose()
    End Sub
    ''' <summary>
    ''' Values are copied only when the password form reports isPassword, so closing it without one
    ''' keeps any earlier password.
    ''' </summary>
    Private Sub closingpwd(sender As Object, e As FormClosingEventArgs)
        Dim frm As FrmPwd = CType(sender, FrmPwd)
        If frm.isPassword Then
            isPassword = frm.isPassword
            password = frm.password
        End If
    End Sub
    Private Sub btSelect_Click(sender As Object, e As EventArgs) Handles btSelect.Click
        ' The trailing backslash makes FullPath end in a separator; e.g. pathRoot "C:\Docs",
        ' aff_code "A12" and node path "Contrats\2019" give "C:\Docs\A12\Contrats\2019\".
        ' With no folder in the tree there is nothing to select, and the dialog stays open.
        If TrvFolders.SelectedNode Is Nothing Then Return
        PathFolder = String.Format("{0}\", TrvFolders.SelectedNode.FullPath)
        DialogResult = Windows.Forms.DialogResult.OK
        Close()
    End Sub
End Class
