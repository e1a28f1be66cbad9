''' <summary>
''' Console.Out and the culture are process-wide, so every test that captures them stays in this class.
''' </summary>
Public Class ExemplosTests

    ''' <summary>
    ''' Runs an example under the invariant culture with Console.Out captured, expects the
    ''' InvalidOperationException that ReadKey throws on redirected input, and returns the lines
    ''' printed under the header.
    ''' </summary>
    Private Shared Function Executar(exemplo As Action) As List(Of String)
        ' Both process-wide settings are saved first so the Finally block can restore them even
        ' when the assertion fails; otherwise later tests would write into this StringWriter or
        ' format under the invariant culture.
        Dim saida = Console.Out
        Dim cultura = CultureInfo.CurrentCulture
        Dim escritor As New StringWriter()
        Try
            Console.SetOut(escritor)
            ' The invariant culture fixes formatting in the expected text, such as the "." decimal
            ' separator in 7.75 and English month abbreviations like "Aug" and "Oct".
            CultureInfo.CurrentCulture = CultureInfo.InvariantCulture
            Assert.Throws(Of InvalidOperationException)(exemplo)
        Finally
            Console.SetOut(saida)
            CultureInfo.CurrentCulture = cultura
        End Try
        ' Splitting on Environment.NewLine matches the line endings Console.WriteLine emits on the
        ' current platform.
        Dim linhas = escritor.ToString().Split(Environment.NewLine).ToList()
        ' The +2 skips the last dashed line and the one after it; with dashes at index 3, reading
        ' starts at 5, and with no dashed line it starts at 1.
        Dim inicio = linhas.FindLastIndex(Function(l) l.StartsWith("-----")) + 2
        ' Blank lines are dropped, so tests compare only lines with content.
        Return linhas.Skip(inicio).Where(Function(l) l <> "").ToList()
    End Function

    <Fact>
    Public Sub MainPrintsReceivedCallSummary()
        Dim linhas = Executar(AddressOf Module1.Main)

        ' Each average is total minutes over call count, for example 31 / 4 = 7.75; the trailing
        ' space is part of the expected output.
        Assert.Equal({
            "Armando Soares - ligações: 4, Tempo: 31 mins, Média: 7.75 mins ",
            "Jefferson Chaves - ligações: 2, Tempo: 44 mins, Média: 22 mins ",
            "Jonas Kagel - ligações: 2, Tempo: 13 mins, Média: 6.5 mins ",
            "Maria Siqueira - ligações: 2, Tempo: 20 mins, Média: 10 mins ",
            "Mario Ferreira - ligações: 2, Tempo: 22 mins, Média: 11 mins ",
            "Natalia Bueno - ligações: 2, Tempo: 27 mins, Média: 13.5 mins "}, linhas)
        Assert.DoesNotContain(linhas, Function(l) l.Contains("Carla Andrade"))
    End Sub

    <Fact>
    Public Sub Exemplo1ListsYoungestUnder45First()
        Dim linhas = Executar(AddressOf Module1.Exemplo1)

        Dim maria = linhas.FindIndex(Function(l) l.StartsWith("Maria Siqueira , nascimento : 21-Oct-1991"))
        Dim carla = linhas.FindIndex(Function(l) l.StartsWith("Carla Andrade "))
        Assert.True(maria >= 0)
        ' The test passes if Carla is absent, and otherwise requires her to appear after Maria.
        Assert.True(carla = -1 OrElse maria < carla)
        Assert.DoesNotContain(linhas, Function(l) l.StartsWith("Bruno Sanches"))
    End Sub

    <Fact>
    Public Sub Exemplo2GroupsByStateInFirstAppearanceOrder()
        Dim linhas = Executar(AddressOf Module1.Exemplo2)

        Assert.Equal({
            "Estado : SP", " Paulo Henrique Almeida", " Jefferson Chaves", " Maria Siqueira",
            "Estado : RJ", " Armando Soares", " Jonas Kagel", " Ariel Santos",
            "Estado : MG", " Natalia Bueno", " Bruno Sanches",
            "Estado : PR", " Carla Andrade",
            "Estado : RS", " Mario Ferreira"}, linhas)
    End Sub

    <Fact>
    Public Sub Exemplo3JoinsEachCallToItsContactInLogOrder()
        Dim linhas = Executar(AddressOf Module1.Exemplo3)

        ' The 28 lines match the 28 entries checked below, one output line per logged call.
        Assert.Equal(28, linhas.Count)
        Assert.Equal(" 07 Aug 08:12 – Armando Soares (2 min)", linhas(0))
        Assert.Equal(" 07 Aug 10:05 – Jefferson Chaves (1 min)", linhas(2))
        Assert.Equal(" 08 Jun 17:12 – Jefferson Chaves (24 min)", linhas(27))
    End Sub

    <Fact>
    Public Sub DadosTesteBuildsANewListOnEveryCall()
        Dim contatos = Contato.DadosTeste()
        ' These edits change only this returned list, so the fresh calls below must still see the
        ' original names, count and duration.
        contatos(0).Nome = "Outro"
        contatos.RemoveAt(1)
        Dim ligacoes = LogChamadas.DadosTeste()
        ligacoes(0).Duracao = 99
        ligacoes.Clear()

        Dim novosContatos = Contato.DadosTeste()
        Dim novasLigacoes = LogChamadas.DadosTeste()
        Assert.Equal(10, novosContatos.Count)
        Assert.Equal("Paulo Henrique", novosContatos(0).Nome)
        Assert.Equal("Armando", novosContatos(1).Nome)
        Assert.Equal(28, novasLigacoes.Count)
        Assert.Equal(2, novasLigacoes(0).Duracao)
    End Sub

End Class
