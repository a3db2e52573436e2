''' -------------------------------------------------------------------------------------------------
''' <summary>
''' Example caller: a form with a ListView that shows every shared picture, and one more item for
''' each picture file or bwurn given on the command line.
''' </summary>
''' -------------------------------------------------------------------------------------------------
Public NotInheritable Class BExSharedImageListExample

    Public Shared Sub Main(ByVal iArgs As String())
        Dim lList As New ListView
        lList.Dock = DockStyle.Fill
        lList.View = View.LargeIcon
        lList.SmallImageList = BExSharedImageList.SmallImageList
        lList.LargeImageList = BExSharedImageList.LargeImageList
        lList.Cursor = BExSharedImageList.Cursor(BExSharedImageList.BExCursor.XLA_Drop)

        For Each lImage As BExSharedImageList.BExImage In [Enum].GetValues(GetType(BExSharedImageList.BExImage))
            lList.Items.Add(lImage.ToString(), CInt(lImage))
        Next
        For Each lArg As String In iArgs
            lList.Items.Add(lArg, BExSharedImageList.ImageListIndexOrLoadFromFile(lArg))
        Next

        Dim lForm As New Form
        lForm.Text = "BExSharedImageList"
        lForm.Size = New Size(900, 600)
        lForm.Controls.Add(lList)
        Application.Run(lForm)
    End Sub

End Class
