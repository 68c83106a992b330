Imports System.IO
Imports Microsoft.Win32

' Jobs 1 and 2: the first start and a later start of the evaluation.
<Collection("UI")>
Public Class StartTests
    Private ReadOnly EvaluationCabinet As String = Strings.Left(AppDir, 3) & "The Virtual Filing Cabinet"

    <Fact>
    Public Sub FirstStartCreatesTheEvaluationCabinet()
        FreshMachine()
        If Directory.Exists(EvaluationCabinet) Then Directory.Delete(EvaluationCabinet, True)
        Dim window = MainWindow("Yes")
        Try
            Assert.Contains(Seen, Function(s) s.Contains("Create the Evaluation Filing Cabinet now?"))
            Dim drawers = Directory.GetDirectories(EvaluationCabinet).Select(Function(d) Path.GetFileName(d)).ToList()
            Assert.Contains("100-199 Accounts", drawers)
            Assert.True(Directory.GetDirectories(EvaluationCabinet & "/100-199 Accounts").Length > 0)
            Assert.Equal(4, window.cbx_Category.Items.Count)
            Assert.Equal("100-199 Accounts", window.cbx_Category.Items(0))
            Assert.Equal(12, Field(window, "List_Results").Items.Count)
            Assert.True(window.Visible)
        Finally
            Directory.Delete(EvaluationCabinet, True)
        End Try
    End Sub
End Class
