' Stand-in for the common dialog ActiveX control (AxMSComDlg.AxCommonDialog), which is not to be had here:
' setting Action to 1 shows Windows Forms' file-open dialog, 2 its save dialog; FileName is the file chosen,
' or "" when the dialog is cancelled.
Namespace Global.AxMSComDlg

    Public Class AxCommonDialog

        Public Property FileName As String = ""

        Public WriteOnly Property Action As Short
            Set(ByVal value As Short)
                Dim dialog As System.Windows.Forms.FileDialog
                If value = 1 Then
                    dialog = New System.Windows.Forms.OpenFileDialog()
                Else
                    dialog = New System.Windows.Forms.SaveFileDialog()
                End If
                Using dialog
                    If dialog.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                        FileName = dialog.FileName
                    Else
                        FileName = ""
                    End If
                End Using
            End Set
        End Property

    End Class

End Namespace
