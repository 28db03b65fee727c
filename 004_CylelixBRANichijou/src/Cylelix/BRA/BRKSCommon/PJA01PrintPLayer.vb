Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Globalization
Imports Cylelix.BRA.Common.Common
Imports Cylelix.BRA.BRKSCommon.Flayer

Namespace Global.Cylelix.BRA.BRKSCommon.Player

    ''' <summary>
    ''' 減価償却資産一覧（PJA01）印刷のＰレイヤー
    ''' </summary>
    ''' <remarks>決算の帳票レイアウトはこのプログラムにないため、一覧を表の形で既定のプリンタへ印刷する。</remarks>
    Public NotInheritable Class PJA01PrintPLayer

        ''' <summary>
        ''' Index 0 is empty so printKbn 1 to 3 index the titles directly.
        ''' </summary>
        Private Shared ReadOnly TITLES As String() = {"", "減価償却資産一覧（一般）", "減価償却資産一覧（不動産）", "減価償却資産一覧（農業）"}

        Private Sub New()
        End Sub

        ''' <summary>
        ''' 減価償却資産一覧を印刷する
        ''' </summary>
        ''' <param name="gamenId">画面ID</param>
        ''' <param name="printKbn">印刷区分（1 一般、2 不動産、3 農業）</param>
        Public Shared Sub PrintPJA01(gamenId As String, printKbn As Integer)
            Dim assets As List(Of T114_gnkssn) = PJA01PrintFLayer.GetT114Data(gamenId, printKbn, 0)
            ' Outside 1 to 3 the general title is used, while GetT114Data has still filtered by
            ' the original printKbn.
            Dim title As String = If(printKbn >= 1 AndAlso printKbn < TITLES.Length, TITLES(printKbn), TITLES(1))
            ' Captured by the PrintPage lambda, so it carries the next asset to print from one
            ' page to the next.
            Dim index As Integer = 0
            ' Print runs every page before returning, so the Using disposes the document only
            ' after printing ends.
            Using document As New PrintDocument()
                document.DocumentName = title
                AddHandler document.PrintPage,
                    Sub(sender As Object, e As PrintPageEventArgs)
                        ' Fonts are created and disposed per page; a fixed-width face keeps the
                        ' padded columns aligned.
                        Using font As New Font("MS Gothic", 9.0F), titleFont As New Font("MS Gothic", 12.0F, FontStyle.Bold)
                            Dim y As Single = e.MarginBounds.Top
                            e.Graphics.DrawString(title, titleFont, Brushes.Black, e.MarginBounds.Left, y)
                            ' The title block takes twice the title font's height.
                            y += titleFont.GetHeight(e.Graphics) * 2
                            Dim lineHeight As Single = font.GetHeight(e.Graphics) * 1.2F
                            ' The column header repeats at the top of every page.
                            e.Graphics.DrawString("No  科目  資産の名称                        取得年月    取得価額        期末未償却残高", font, Brushes.Black, e.MarginBounds.Left, y)
                            y += lineHeight
                            ' A line is drawn only if it fits fully above the bottom margin; the
                            ' rest wait for the next page.
                            While index < assets.Count AndAlso y + lineHeight <= e.MarginBounds.Bottom
                                Dim asset As T114_gnkssn = assets(index)
                                ' Columns are padded, not cut: a name over 34 characters pushes
                                ' later columns right. Amounts right-align in 14 characters with
                                ' comma grouping, so 1234567 prints as five spaces then 1,234,567;
                                ' a missing year or month prints as blanks.
                                Dim line As String = String.Format(CultureInfo.InvariantCulture, "{0,-4}{1,-6}{2,-34}{3,4}/{4,2}  {5,14:#,0}  {6,14:#,0}",
                                    asset.Trk_no, asset.Kmk_cd, asset.Gnkshkyk_ssn_mei, asset.Ssn_shtk_yy, asset.Ssn_shtk_mm,
                                    asset.Shtk_kngk.GetValueOrDefault(), asset.Kmt_mshkyk_zndk_kngk.GetValueOrDefault())
                                e.Graphics.DrawString(line, font, Brushes.Black, e.MarginBounds.Left, y)
                                y += lineHeight
                                index += 1
                            End While
                        End Using
                        ' More pages are requested while assets remain; an empty list prints one
                        ' page with only the title and header.
                        e.HasMorePages = index < assets.Count
                    End Sub
                ' Sends the job to the default printer, since no printer name is set.
                document.Print()
            End Using
        End Sub
    End Class
End Namespace
