Imports System.Drawing.Printing

Public Class PageSetup
    ''' <summary>
    ''' Prefills the dialog from the control; the control changes only when the user confirms with
    ''' OK.
    ''' </summary>
    Public Sub ShowDialog(ByVal tx As TXTextControl.TextControl)

        ' get the size of the first page of the
        ' text control. If the width is greater than
        ' the height the text control must be set to
        ' landscape
        Dim Landscape As Boolean = _
            (tx.PageSize.Width > tx.PageSize.Height)

        Dim dlgPageSetup As New PageSetupDialog()
        ' In a metric region each control margin is multiplied by 2.54, so 100 becomes 254;
        ' otherwise it is passed unchanged.
        Try

            ' create new page settings 
            dlgPageSetup.PageSettings = _
                New PageSettings()

            ' set the paper size of the dialog as the
            ' paper size of the text control
            dlgPageSetup.PageSettings.PaperSize = _
                GetTxPaperSize(tx.PageSize, Landscape)

            ' set landscape mode
            dlgPageSetup.PageSettings.Landscape = _
                Landscape

            ' check if current region info is metric
            If System.Globalization.RegionInfo.CurrentRegion.IsMetric = True Then

                ' set margins
                dlgPageSetup.PageSettings.Margins = _
                    New Margins(CInt(tx.PageMargins.Left _
                        * _
                        2.54), CInt(tx.PageMargins.Right * _
                        2.54), CInt(tx.PageMargins.Top * _
                        2.54), CInt(tx.PageMargins.Bottom * _
                        2.54))
            Else

                ' region is set to inches
                dlgPageSetup.PageSettings.Margins = _
                    New Margins(tx.PageMargins.Left, _
                        tx.PageMargins.Right, _
                        tx.PageMargins.Top, _
                        tx.PageMargins.Bottom)
            End If

            ' set landscape mode
            dlgPageSetup.PageSettings.Landscape = _
                Landscape

            ' check if is OK
            If dlgPageSetup.ShowDialog() = _
                DialogResult.OK Then

                ' store landscape mode
                Landscape = _
                    dlgPageSetup.PageSettings.Landscape

                ' The dialog's paper size is portrait, so landscape swaps it back: 850 x 1100
                ' becomes 1100 x 850. The margins are then given Left, Top, Right, Bottom, whereas
                ' Margins takes left, right, top, bottom.
                If Landscape = True Then
                    tx.PageSize = _
                        New Size(dlgPageSetup.PageSettings. _
                            PaperSize.Height, dlgPageSetup. _
                            PageSettings.PaperSize.Width)
                Else
                    tx.PageSize = _
                        New Size(dlgPageSetup.PageSettings. _
                            PaperSize.Width, dlgPageSetup. _
                            PageSettings.PaperSize.Height)
                End If

                ' set margins
                tx.PageMargins = New TXTextControl. _
                    PageMargins(dlgPageSetup.PageSettings. _
                    Margins.Left, dlgPageSetup. _
                    PageSettings.Margins.Top, _
                    dlgPageSetup. _
                    PageSettings.Margins.Right, _
                    dlgPageSetup. _
                    PageSettings.Margins.Bottom)
            End If

        Catch exc As Exception
            ' If applying the margins fails, the page size already set above stays on the control.
            MessageBox.Show("Error setting page size" & _
                " or margins." & vbNewLine & vbNewLine & _
                exc.ToString())
        End Try

    End Sub

    ''' <summary>
    ''' Looks for an installed paper size of the default printer that matches the page size exactly,
    ''' with no tolerance; returns Nothing when none matches.
    ''' </summary>
    Private Function GetTxPaperSize(ByVal DocSize As Size, _
        ByVal Landscape As Boolean) _
        As PaperSize

        ' create a new printdocument
        Dim doc As New PrintDocument()

        ' Paper sizes are listed in portrait, so a 1100 x 850 landscape page is matched as 850 x
        ' 1100.
        If Landscape = True Then
            DocSize = _
                New Size(DocSize.Height, DocSize.Width)
        End If

        ' check if page sizes are available
        For Each paper As PaperSize In doc.PrinterSettings. _
            PaperSizes

            ' compare height and width
            If Math.Abs(paper.Height - DocSize.Height) _
                = 0 AndAlso Math.Abs(paper.Width - _
                DocSize.Width) = 0 Then

                ' paper size found
                Return paper

            End If
        Next

        ' no paper size found
        Return Nothing

    End Function

End Class
