Imports System.Globalization
Imports System.IO
Imports System.Runtime.CompilerServices
Imports System.Security

''' <summary>Helpers the screens share: text, number and date formatting and input checks.</summary>
Public Module FuncUtiles
    ''' <summary>A nullable Boolean with its text, for a combo: ValueMember "id", DisplayMember "valor".</summary>
    Public Class datoBooleano
        Public Property id As Boolean?
        Public Property valor As String

        Public Sub New(id As Boolean?, valor As String)
            Me.id = id
            Me.valor = valor
        End Sub
    End Class

    ''' <summary>Pads valor to largo characters with relleno, on the left unless izquierda is False.</summary>
    Public Function CerosAIzq(valor As String, largo As Integer, Optional relleno As String = "0", Optional izquierda As Boolean = True) As String
        If izquierda Then Return valor.PadLeft(largo, relleno(0))
        Return valor.PadRight(largo, relleno(0))
    End Function

    ''' <summary>The icon stored in bytes (an .ico), or Nothing when there are no bytes.</summary>
    <Extension()>
    Public Function Bytes2Icon(bytes As Byte()) As Icon
        If bytes Is Nothing OrElse bytes.Length = 0 Then Return Nothing
        Return New Icon(New MemoryStream(bytes))
    End Function

    ''' <summary>Widens the drop-down list so that its longest item shows whole.</summary>
    Public Sub cbxAjustaAncho(cbx As ComboBox)
        Dim ancho As Integer = cbx.Width
        For Each item As Object In cbx.Items
            ancho = Math.Max(ancho, TextRenderer.MeasureText(cbx.GetItemText(item), cbx.Font).Width + SystemInformation.VerticalScrollBarWidth)
        Next
        cbx.DropDownWidth = ancho
    End Sub

    ''' <summary>
    ''' KeyPress filter for a numeric TextBox: returns the character to keep, or Chr(0) to drop it.
    ''' Digits always pass; with entero False also one decimal separator ("." or "," become the
    ''' culture's) and at most decimales digits after it.
    ''' </summary>
    Public Function contDecimal(txt As TextBox, caracter As Char, entero As Boolean, decimales As Integer) As Char
        If Char.IsControl(caracter) Then Return caracter
        Dim separador As String = CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator
        ' The text as it will be once the selection is replaced by the key.
        Dim antes As String = txt.Text.Substring(0, txt.SelectionStart)
        Dim despues As String = txt.Text.Substring(txt.SelectionStart + txt.SelectionLength)
        If Char.IsDigit(caracter) Then
            Dim resultado As String = antes & caracter & despues
            Dim pos As Integer = resultado.IndexOf(separador)
            If pos >= 0 AndAlso resultado.Length - pos - separador.Length > decimales Then Return Chr(0)
            Return caracter
        End If
        If Not entero AndAlso decimales > 0 AndAlso (caracter = "."c OrElse caracter = ","c) AndAlso Not (antes & despues).Contains(separador) _
            AndAlso despues.Length <= decimales Then Return separador(0)
        Return Chr(0)
    End Function

    ''' <summary>True when texto contains every word of palabras, in any order and case.</summary>
    Public Function ContienePalabras(texto As String, palabras As String) As Boolean
        Dim t As String = texto.ToUpper()
        Return palabras.ToUpper().Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries).All(Function(p) t.Contains(p))
    End Function

    ''' <summary>Checks the 11 digits of an Argentine CUIT/CUIL (dashes allowed) against its check digit.</summary>
    Public Function CuitValido(cuit As String) As Boolean
        Dim c As String = cuit.Replace("-", "").Trim()
        If c.Length <> 11 OrElse Not c.All(AddressOf Char.IsDigit) Then Return False
        Dim pesos() As Integer = {5, 4, 3, 2, 7, 6, 5, 4, 3, 2}
        Dim suma As Integer = 0
        For i As Integer = 0 To 9
            suma += (AscW(c(i)) - 48) * pesos(i)
        Next
        Dim verificador As Integer = 11 - suma Mod 11
        If verificador = 11 Then verificador = 0
        Return verificador <> 10 AndAlso verificador = AscW(c(10)) - 48
    End Function

    ''' <summary>The first instant of the day of fecha.</summary>
    Public Function FechaHoraDesdeInicio(fecha As Date) As Date
        Return fecha.Date
    End Function

    ''' <summary>The last second of the day of fecha.</summary>
    Public Function FechaHoraHastaFin(fecha As Date) As Date
        Return fecha.Date.AddDays(1).AddSeconds(-1)
    End Function

    ''' <summary>
    ''' Writes the visible columns of both grids, one under the other below titulo (each grid under
    ''' its own subtitle when given), to an Excel 2003 XML workbook in the temp folder and opens it
    ''' with the program the system associates with .xls.
    ''' </summary>
    Public Sub DataGridView2Excel(titulo As String, dgv1 As DataGridView, dgv2 As DataGridView, subtitulo1 As String, subtitulo2 As String)
        Dim xml As New Text.StringBuilder
        xml.AppendLine("<?xml version=""1.0"" encoding=""utf-8""?>")
        xml.AppendLine("<Workbook xmlns=""urn:schemas-microsoft-com:office:spreadsheet"" xmlns:ss=""urn:schemas-microsoft-com:office:spreadsheet"">")
        xml.AppendLine("<Styles><Style ss:ID=""t""><Font ss:Bold=""1""/></Style></Styles>")
        xml.AppendLine("<Worksheet ss:Name=""Hoja1""><Table>")
        FilaExcel(xml, New Object() {titulo}, True)
        For Each par In {Tuple.Create(dgv1, subtitulo1), Tuple.Create(dgv2, subtitulo2)}
            If par.Item1 Is Nothing Then Continue For
            xml.AppendLine("<Row/>")
            If Not String.IsNullOrEmpty(par.Item2) Then FilaExcel(xml, New Object() {par.Item2}, True)
            Dim columnas = par.Item1.Columns.Cast(Of DataGridViewColumn).Where(Function(c) c.Visible AndAlso Not TypeOf c Is DataGridViewImageColumn).OrderBy(Function(c) c.DisplayIndex).ToList()
            FilaExcel(xml, columnas.Select(Function(c) CObj(c.HeaderText)).ToArray(), True)
            For Each fila As DataGridViewRow In par.Item1.Rows
                If fila.IsNewRow Then Continue For
                FilaExcel(xml, columnas.Select(Function(c) fila.Cells(c.Index).Value).ToArray(), False)
            Next
        Next
        xml.AppendLine("</Table></Worksheet></Workbook>")
        Dim archivo As String = Path.Combine(Path.GetTempPath(), "Excel_" & Now.ToString("yyyyMMdd_HHmmss") & ".xls")
        File.WriteAllText(archivo, xml.ToString(), Text.Encoding.UTF8)
        Try
            Process.Start(archivo)
        Catch ex As Exception
            MessageBox.Show("Se guardó el archivo " & archivo & " pero no se pudo abrir:" & vbNewLine & ex.Message, "Excel")
        End Try
    End Sub

    Private Sub FilaExcel(xml As Text.StringBuilder, valores As Object(), negrita As Boolean)
        xml.Append("<Row>")
        For Each v As Object In valores
            xml.Append(If(negrita, "<Cell ss:StyleID=""t"">", "<Cell>"))
            If v Is Nothing OrElse IsDBNull(v) Then
                xml.Append("<Data ss:Type=""String""></Data>")
            ElseIf TypeOf v Is Date Then
                xml.Append("<Data ss:Type=""String"">" & CDate(v).ToString("dd/MM/yyyy HH:mm") & "</Data>")
            ElseIf TypeOf v Is Boolean Then
                xml.Append("<Data ss:Type=""String"">" & If(CBool(v), "SI", "NO") & "</Data>")
            ElseIf IsNumeric(v) AndAlso Not TypeOf v Is String Then
                xml.Append("<Data ss:Type=""Number"">" & Convert.ToDecimal(v).ToString(CultureInfo.InvariantCulture) & "</Data>")
            Else
                xml.Append("<Data ss:Type=""String"">" & SecurityElement.Escape(v.ToString()) & "</Data>")
            End If
            xml.Append("</Cell>")
        Next
        xml.AppendLine("</Row>")
    End Sub
End Module
