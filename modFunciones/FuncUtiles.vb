Imports System.Runtime.CompilerServices

''' <summary>Helpers the screens share: text, number and date formatting and input checks.</summary>
Public Module FuncUtiles
    ''' <summary>Pads valor to largo characters with relleno, on the left unless izquierda is False.</summary>
    Public Function CerosAIzq(valor As String, largo As Integer, Optional relleno As String = "0", Optional izquierda As Boolean = True) As String
        If izquierda Then Return valor.PadLeft(largo, relleno(0))
        Return valor.PadRight(largo, relleno(0))
    End Function
End Module
