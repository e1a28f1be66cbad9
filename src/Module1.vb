''' <summary>
''' Runs LINQ query examples in the console over two in-memory data sets, contacts and call records,
''' each reloaded through its DadosTeste inside the example. Each example prints a banner through
''' cabecalho, enumerates its query, then waits for a key. Main runs only Exemplo4.
''' </summary>
Module Module1

    Sub Main()
        Exemplo4()
    End Sub

    ''' <summary>
    ''' The title goes between two dashed lines. Exemplo4's title contains vbLf, so it prints on two
    ''' lines.
    ''' </summary>
    Sub cabecalho(ByVal texto As String)
        Console.WriteLine("Lanvevio .net")
        Console.WriteLine("--------------------------------------------------")
        Console.WriteLine(texto)
        Console.WriteLine("--------------------------------------------------")
        Console.WriteLine("")
    End Sub

    Public Sub Exemplo1()

        cabecalho("Lista Contatos com idade inferior a 45 anos")

        Dim contatos As List(Of Contato) = Contato.DadosTeste()

        ' AddYears(45) later than now means the 45th birthday is still ahead, so a contact turning
        ' 45 tomorrow is listed and one who turned 45 yesterday is not. The descending order puts
        ' the youngest first.
        Dim con = From c In contatos Where c.Nascimento.AddYears(45) > DateTime.Now _
        Order By c.Nascimento Descending _
        Select $"{c.Nome} {c.Sobrenome} , nascimento : {c.Nascimento.ToString("dd-MMM-yyyy")}"

        For Each Contato As String In con
            Console.WriteLine(Contato)
        Next

        Console.ReadKey()

    End Sub

    Public Sub Exemplo2()

        cabecalho("Lista Contatos por Estado")

        Dim contatos As List(Of Contato) = Contato.DadosTeste()

        ' Groups come out in the order each state first appears, and each group keeps its contacts
        ' in list order.
        Dim estados = From c In contatos Group c By Estado = c.Estado Into ContatosGrupo = Group

        For Each grupo In estados
            Console.WriteLine("Estado : " + grupo.Estado)

            For Each cc As Contato In grupo.ContatosGrupo
                Console.WriteLine(" {0} {1}", cc.Nome, cc.Sobrenome)
            Next

        Next

        Console.ReadKey()
    End Sub

    Public Sub Exemplo3()

        cabecalho("Consulta com junção de duas Coleções com base no numero do telefone")

        Dim contatos As List(Of Contato) = Contato.DadosTeste()
        Dim ligacoes As List(Of LogChamadas) = LogChamadas.DadosTeste()
        ' This is an inner join. Calls matching no contact are dropped, and a number shared by two
        ' contacts yields two rows.
        Dim dados = From lig In ligacoes Join c In contatos On lig.Numero Equals c.Telefone _
                    Select Nome = c.Nome, Sobrenome = c.Sobrenome, Data = lig.Data, Duracao = lig.Duracao

        For Each dado In dados
            Console.WriteLine(" {0} – {1} {2} ({3} min)", dado.Data.ToString("dd MMM HH:mm"), dado.Nome,
                              dado.Sobrenome, dado.Duracao)
        Next

        Console.ReadKey()

    End Sub

    Public Sub Exemplo4()

        cabecalho("Resumo do log de ligações, filtrando, ordenando, agrupando, " & vbLf &
                  "juntando e selecionando usando valores agregados")

        Dim contatos As List(Of Contato) = Contato.DadosTeste()
        Dim ligacoes As List(Of LogChamadas) = LogChamadas.DadosTeste()

        ' Calls are grouped per number before the join, giving one row per matching contact. For
        ' example, 9907 5462 has received calls of 4 and 9 minutes, which gives count 2, total 13
        ' and average 6.5.
        Dim recebidas = From ligacao In ligacoes Where ligacao.Recebida = True _
                       Group ligacao By Numero = ligacao.Numero Into lig = Group _
                       Join cont In contatos On Numero Equals cont.Telefone _
                       Order By cont.Nome, cont.Sobrenome _
                       Select Nome = cont.Nome, Sobrenome = cont.Sobrenome, Conta = lig.Count, _
                       Media = lig.Average(Function(l) l.Duracao), Total = lig.Sum(Function(l) l.Duracao)


        For Each rec In recebidas
            ' Math.Round defaults to round-half-to-even, so an average of 6.125 prints as 6.12.
            Console.WriteLine("{0} {1} - ligações: {2}, Tempo: {3} mins, Média: {4} mins ", rec.Nome, rec.Sobrenome,
                              rec.Conta, rec.Total, Math.Round(rec.Media, 2))
        Next

        Console.ReadKey()
    End Sub
End Module
