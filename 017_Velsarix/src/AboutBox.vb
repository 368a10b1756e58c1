Imports System.IO
Imports JalveRix.clGlobal

Public NotInheritable Class AboutBox

    Private Sub AboutBox1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Set the title of the form.
        Dim applicationTitle As String
        ' An empty Title falls back to the assembly name, with any text after its last dot
        ' removed.
        If My.Application.Info.Title <> "" Then
            applicationTitle = My.Application.Info.Title
        Else
            applicationTitle = System.IO.Path.GetFileNameWithoutExtension(My.Application.Info.AssemblyName)
        End If
        Me.Text = String.Format("About {0}", applicationTitle)
        ' Initialize all of the text displayed on the About Box.
        Me.LabelProductName.Text = My.Application.Info.ProductName
        Me.LabelVersion.Text = String.Format("Version {0}", My.Application.Info.Version.ToString)
        Me.LabelCopyright.Text = My.Application.Info.Copyright
        Me.LabelCompanyName.Text = My.Application.Info.CompanyName
        Me.TextBoxDescription.Text = My.Application.Info.Description

        ' translation 
        Translate()
    End Sub

    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        Me.Close()
    End Sub

    Private Sub Translate()
        Try
            ' Product name and company name are never translated and keep the values set during
            ' load.
            If _ML = True Then
                Text = _TL(5) ' About
                ' Only the word comes from _TL(2); the number is still read from the assembly
                ' version.
                LabelVersion.Text = String.Format("{0} {1}", _TL(2), My.Application.Info.Version.ToString) ' Version
                LabelCopyright.Text = _TL(3) ' Copyright
                TextBoxDescription.Text = _TL(4)
            End If
        Catch ex As Exception
            ' errorhandler
            Dim _Err As New JalveRix.clMySQL
            _Err.Errorhandler(ex.Message, ex.ToString, False, "", 0, False, False)
        End Try
    End Sub

    Private Sub TableLayoutPanel_Paint(sender As System.Object, e As System.Windows.Forms.PaintEventArgs) Handles TableLayoutPanel.Paint

    End Sub
End Class
