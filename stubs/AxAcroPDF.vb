' Stand-in for AxAcroPDFLib.AxAcroPDF, the PDF viewer's ActiveX control, which needs COM and the
' viewer installed. It renders nothing: it shows which file it loaded and which page it is on.
Namespace Global.AxAcroPDFLib

    Public Class AxAcroPDF
        Inherits System.Windows.Forms.Control
        Implements System.ComponentModel.ISupportInitialize

        Private StrArquivo As String
        Private IntPagina As Integer
        Private IntPaginas As Integer

        Public Property OcxState As System.Windows.Forms.AxHost.State

        Public Function LoadFile(ByVal fileName As String) As Boolean
            Dim Conteudo As String
            Try
                Conteudo = System.IO.File.ReadAllText(fileName, System.Text.Encoding.GetEncoding(28591))
            Catch ex As System.IO.IOException
                Return False
            End Try
            StrArquivo = fileName
            ' Pages are counted by matching /Type /Page in the raw text, whereas Acrobat's control
            ' parses the PDF, so pages kept in compressed object streams count zero here.
            IntPaginas = System.Text.RegularExpressions.Regex.Matches(Conteudo, "/Type\s*/Page(?!s)").Count
            IntPagina = Math.Min(1, IntPaginas)
            Mostrar()
            Return True
        End Function

        Public Sub gotoNextPage()
            If IntPagina < IntPaginas Then IntPagina += 1
            Mostrar()
        End Sub

        Private Sub Mostrar()
            Text = String.Format("{0}{1}Página {2} de {3}", StrArquivo, vbCrLf, IntPagina, IntPaginas)
            Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
            System.Windows.Forms.TextRenderer.DrawText(e.Graphics, Text, Font, ClientRectangle, ForeColor)
        End Sub

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub

    End Class

End Namespace
