<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ShowTree
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ShowTree))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.btSelect = New System.Windows.Forms.Button()
        Me.btCancel = New System.Windows.Forms.Button()
        Me.BtPassword = New System.Windows.Forms.Button()
        Me.TrvFolders = New TopSystem.Windows.TreeView()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 59.46372!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 40.53628!))
        Me.TableLayoutPanel1.Controls.Add(Me.TrvFolders, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 1, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 93.40813!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.591866!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(785, 713)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 3
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 52.47525!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 47.52475!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 105.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.btSelect, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.btCancel, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.BtPassword, 0, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(469, 668)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(313, 42)
        Me.TableLayoutPanel2.TabIndex = 1
        '
        'btSelect
        '
        Me.btSelect.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btSelect.Location = New System.Drawing.Point(210, 3)
        Me.btSelect.Name = "btSelect"
        Me.btSelect.Size = New System.Drawing.Size(100, 36)
        Me.btSelect.TabIndex = 2
        Me.btSelect.Text = "Sélectionner"
        Me.btSelect.UseVisualStyleBackColor = True
        '
        'btCancel
        '
        Me.btCancel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btCancel.Location = New System.Drawing.Point(112, 3)
        Me.btCancel.Name = "btCancel"
        Me.btCancel.Size = New System.Drawing.Size(92, 36)
        Me.btCancel.TabIndex = 1
        Me.btCancel.Text = "Annuler"
        Me.btCancel.UseVisualStyleBackColor = True
        '
        'BtPassword
        '
        Me.BtPassword.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BtPassword.Location = New System.Drawing.Point(3, 3)
        Me.BtPassword.Name = "BtPassword"
        Me.BtPassword.Size = New System.Drawing.Size(103, 36)
        Me.BtPassword.TabIndex = 0
        Me.BtPassword.Text = "Mot de passe"
        Me.BtPassword.UseVisualStyleBackColor = True
        '
        'TrvFolders
        '
        Me.TrvFolders.DataSource = Nothing
        Me.TrvFolders.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TrvFolders.FullPath = Nothing
        Me.TrvFolders.KeyName = Nothing
        Me.TrvFolders.Location = New System.Drawing.Point(3, 3)
        Me.TrvFolders.Name = "TrvFolders"
        Me.TrvFolders.RelationName = Nothing
        Me.TrvFolders.SelectedNode = Nothing
        Me.TrvFolders.Size = New System.Drawing.Size(460, 659)
        Me.TrvFolders.TabIndex = 0
        Me.TrvFolders.ValueName = Nothing
        '
        'ShowTree
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(785, 713)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "ShowTree"
        Me.Text = "ShowTree"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TrvFolders As TopSystem.Windows.TreeView
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btSelect As System.Windows.Forms.Button
    Friend WithEvents btCancel As System.Windows.Forms.Button
    Friend WithEvents BtPassword As System.Windows.Forms.Button
End Class
