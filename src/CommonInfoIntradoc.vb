' Looks up display texts through the sp_PortalTopMessage stored procedure, writes them onto
' Windows Forms controls, and finds the folder of the running assembly. TranslateFormV2 stores the
' form name, database and language in the module's public fields, then hands off to
' TranslateControls and TranslateSubControlPanel. Those two read the fields for every lookup, so
' they must run after TranslateFormV2. Every lookup goes through TopMessageV2, which also
' overwrites the shared database and language fields on each call.
Imports System.Data.SqlClient
Imports System.IO
Imports System.Windows.Forms
Imports Microsoft.Practices.EnterpriseLibrary.Data

#Disable Warning BC42105 ' La fonction ne se termine pas par une instruction de retour
Public Module CommonInfoIntradoc
    Public _Db As Database
    Public _Lg As String
    Public _FormName As String
    Public Function TopMessageV2(ByVal db As Database, ByVal appModule As String, ByVal type As String, ByVal code As String, ByVal lg As String, ByVal value As String, Optional ByVal SqlConnection As String = "TopPortal") As String
        Try
            _Db = db
            _Lg = lg
            Dim sqlDbStoredProcCmd As SqlCommand
            Dim result As Object
            Dim strSql As String = "[dbo].[sp_PortalTopMessage]"
            ' GetStoredProcCommand returns a DbCommand that is narrowed to SqlCommand here. This
            ' holds for a SqlDatabase such as Common.Db; any other command type throws
            ' InvalidCastException into the Catch.
            sqlDbStoredProcCmd = _Db.GetStoredProcCommand(strSql)
            _Db.AddInParameter(sqlDbStoredProcCmd, "@AppCode", DbType.String, "000")
            _Db.AddInParameter(sqlDbStoredProcCmd, "@cModule", DbType.String, appModule)
            _Db.AddInParameter(sqlDbStoredProcCmd, "@cType", DbType.String, type)
            _Db.AddInParameter(sqlDbStoredProcCmd, "@cCode", DbType.String, code)
            _Db.AddInParameter(sqlDbStoredProcCmd, "@cLg", DbType.String, lg)
            _Db.AddInParameter(sqlDbStoredProcCmd, "@default", DbType.String, value)
            result = _Db.ExecuteScalar(sqlDbStoredProcCmd)
            Return result.ToString
        Catch ex As Exception
            ' The message is the error text, then the time as day/month/two-digit year and 24-hour
            ' clock, then the stack trace.
            Dim sError As String = String.Format(" {0} : {1}     -      {2} ", ex.Message, Now.ToString("dd/MM/yy HH:mm:ss"), ex.StackTrace)
            MessageBox.Show(sError)
            Dim journal = New Microsoft.VisualBasic.Logging.Log()
            journal.WriteEntry(sError)
            Return "Error Hello"
        End Try
    End Function

    Public Sub TranslateFormV2(ByVal form As Control, ByVal db As Database, ByVal lg As String)
        _FormName = form.Name
        _Db = db
        _Lg = lg
        ' Only direct children are listed here. Deeper controls are reached only when they sit
        ' inside TableLayoutPanels.
        Dim myControls As IEnumerable(Of Control) = form.Controls.Cast(Of Control)()
        TranslateControls(myControls, GetType(Label))
        TranslateControls(myControls, GetType(Button))
        TranslateControls(myControls, GetType(CheckBox))
    End Sub

    ''' <summary>
    ''' Handles direct children whose runtime type name is exactly Button, Label, CheckBox or
    ''' TableLayoutPanel, so derived control classes are left as they are. Keys differ from
    ''' TranslateControls: the module is the form name plus _Control, and the type is the short type
    ''' name.
    ''' </summary>
    Public Sub TranslateSubControlPanel(ByVal c As TableLayoutPanel)
        Dim myControls = c.Controls.Cast(Of Control)()
        Dim myType() As String = {"Button", "Label", "CheckBox", "TableLayoutPanel"}
        Dim myControlsToHandle As IEnumerable(Of Control) = From Ctrl In myControls Where myType.Contains(Ctrl.GetType().Name) Select Ctrl

        For Each control As Control In myControlsToHandle
            If myType.Contains(control.GetType().Name) Then
                ' A TableLayoutPanel with no children falls to the Else branch and gets its own
                ' Text translated.
                If control.HasChildren And control.GetType().Name = "TableLayoutPanel" Then
                    TranslateSubControlPanel(DirectCast(control, TableLayoutPanel))
                Else
                    control.Text = TopMessageV2(_Db, _FormName & "_Control", control.GetType().Name, control.Name, _Lg, control.Text)
                End If
            End If
        Next

    End Sub


    ''' <summary>
    ''' Childless controls of any type, text boxes included, get their text replaced. Parents
    ''' other than TableLayoutPanel are skipped along with all their children. Keys here use
    ''' module FrmPwdControl, the full type name System.Windows.Forms.Label and the current
    ''' text as the default.
    ''' </summary>
    Public Sub TranslateControls(ByVal controls As IEnumerable(Of Object), ByVal type As Type)
        ' Each element is cast to Control, so an element of another type throws
        ' InvalidCastException.
        For Each item As Control In controls.ToList
            If item.HasChildren Then

                If item.GetType().Name = "TableLayoutPanel" Then
                    TranslateSubControlPanel(DirectCast(item, TableLayoutPanel))
                End If
            Else
                item.Text = TopMessageV2(_Db, _FormName & "Control", item.GetType().ToString(), item.Name, _Lg, item.Text, "TopPortal")
            End If

        Next

    End Sub

    ''' <summary>
    ''' Returns the folder holding this assembly's file. The CodeBase URI path is unescaped, so %20
    ''' becomes a space, then the file name is dropped. Failures are only logged, with no message
    ''' box, and return an empty string.
    ''' </summary>
    Public Function getResourceFilePath() As String
        Try
            Dim codeBase As String = System.Reflection.Assembly.GetExecutingAssembly().CodeBase
            Dim codeBaseUri As New UriBuilder(codeBase)
            Dim assemblyPath As String = Uri.UnescapeDataString(codeBaseUri.Path)
            Dim sResourceFilePath As String = Path.GetDirectoryName(assemblyPath)
            Return sResourceFilePath
        Catch ex As Exception
            Dim sError As String = String.Format(" {0} : {1}     -      {2} ", ex.Message, Now.ToString("dd/MM/yy HH:mm:ss"), ex.StackTrace)
            Dim journal = New Microsoft.VisualBasic.Logging.Log
            journal.WriteEntry(sError)
            Return String.Empty
        End Try
    End Function

End Module
#Enable Warning BC42105 ' La fonction ne se termine pas par une instruction de retour
