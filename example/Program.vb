''' <summary>
''' Example host program: shows ShowTree translated into French with no affair given, so that the
''' affair search opens first, and prints the folder chosen.
''' </summary>
Module Program
    <STAThread>
    Sub Main()
        Dim db As New SqlDatabase(New Miridor.Common.Helper().ConnectionString)
        Dim tree As New ShowTree
        CommonInfoIntradoc.TranslateFormV2(tree, db, "FR")
        If tree.ShowDialog() = DialogResult.OK Then
            Console.WriteLine("Folder: " & tree.FullPath)
            Console.WriteLine("Password set: " & tree.isPassword)
        Else
            Console.WriteLine("No folder chosen.")
        End If
    End Sub
End Module
