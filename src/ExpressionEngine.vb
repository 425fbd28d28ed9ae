' Evaluates a numeric expression by pasting its text into a small VB class template, compiling
' that source in memory with VBCodeProvider and calling the generated Eval method through
' reflection. The constructor builds the template and compiler settings once, and every call to
' EvaluateNumericExpression compiles a new assembly. For example, "2 * (3 + 4)" becomes "Value = 2
' * (3 + 4)" and returns 14.
Imports System.CodeDom.Compiler

Public Class ExpressionEngine
    Private SourceCodeTemplate As String
    Private oVBCodeProvider As New VBCodeProvider
    Private oVBCodeCompiler As ICodeCompiler
    Private oVBCompilerParameters As New System.CodeDom.Compiler.CompilerParameters
    Private oVBCompilerResults As CompilerResults
    Private oVBCompilerError As CompilerError

    Public Sub New()
        Dim code As New System.Text.StringBuilder
        code.Append("Public Class ExpressionToEval")
        code.Append(ControlChars.NewLine)
        code.Append("  Public Function Eval() As Double")
        code.Append(ControlChars.NewLine)
        code.Append("     Dim Value As Double")
        code.Append(ControlChars.NewLine)
        ' The placeholder is replaced as plain text, so the expression must be a VB expression
        ' whose value converts to Double.
        code.Append("     Value = <@Expression@>")
        code.Append(ControlChars.NewLine)
        code.Append("     Return Value")
        code.Append(ControlChars.NewLine)
        code.Append("  End Function")
        code.Append(ControlChars.NewLine)
        code.Append("End Class")
        code.Append(ControlChars.NewLine)
        SourceCodeTemplate = code.ToString

        oVBCodeCompiler = oVBCodeProvider.CreateCompiler()

        With oVBCompilerParameters
            .GenerateExecutable = False
            .IncludeDebugInformation = False
            .TreatWarningsAsErrors = False
            ' No assembly file is written to disk; the compiled code is loaded into the running
            ' process.
            .GenerateInMemory = True
        End With
    End Sub

    Public Function EvaluateNumericExpression(ByVal Expression As String) As Double
        Dim SourceCode As String
        SourceCode = SourceCodeTemplate.Replace("<@Expression@>", Expression)
        ' Each call runs a full compile and loads another assembly, so repeated evaluations cost a
        ' compile each time.
        oVBCompilerResults = oVBCodeCompiler.CompileAssemblyFromSource(oVBCompilerParameters, SourceCode)

        ' Any compiler error, warnings included, stops evaluation: every error is printed to the
        ' console and all of them are listed in the thrown exception.
        If oVBCompilerResults.Errors.Count > 0 Then
            Dim sErrorList As String
            For Each oVBCompilerError In oVBCompilerResults.Errors
                sErrorList += oVBCompilerError.ToString() & ControlChars.NewLine
                Console.WriteLine(oVBCompilerError.ToString)
            Next
            If oVBCompilerResults.Errors.Count > 0 Then
                Throw New Exception("The compiler was throwed the following errors:" & ControlChars.NewLine & sErrorList)
            Else
                Throw New Exception("The evaluation expression is incorrect")
            End If
        End If

        Dim oAssembly As System.Reflection.Assembly
        Dim oInstance As Object
        oAssembly = oVBCompilerResults.CompiledAssembly
        oInstance = oAssembly.CreateInstance("ExpressionToEval")

        ' Eval is invoked by name on the new instance, and CDbl unboxes its result.
        Return CDbl(oAssembly.GetType("ExpressionToEval").InvokeMember("Eval", System.Reflection.BindingFlags.InvokeMethod, Nothing, oInstance, Nothing))
    End Function
End Class
