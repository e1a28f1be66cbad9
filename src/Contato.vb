''' <summary>
''' Holds one contact's name, surname, email, phone, birth date and state, and a shared factory that
''' returns ten fixed sample contacts without needing an instance. Each call builds a new list with
''' new items, so changes a caller makes do not carry over to later calls.
''' </summary>
Public Class Contato
    Public Property Nome As String
    Public Property Sobrenome As String
    Public Property Email As String
    ''' <summary>
    ''' Kept as text rather than a number; the sample values all use four digits, a space, then four
    ''' digits.
    ''' </summary>
    Public Property Telefone As String
    ''' <summary>
    ''' Date is a value type, so a contact created without setting this holds the default Date,
    ''' never Nothing.
    ''' </summary>
    Public Property Nascimento As Date
    ''' <summary>
    ''' The sample entries store two-letter codes here, but nothing in the class checks the format.
    ''' </summary>
    Public Property Estado As String

    ''' <summary>
    ''' Entries appear in the returned list in the order of the Add calls below, from index 0 to 9.
    ''' </summary>
    Public Shared Function DadosTeste() As List(Of Contato)
        Dim lista = New List(Of Contato)

        lista.Add(New Contato() With {.Nome = "Paulo Henrique", .Sobrenome = "Almeida",
                                      .Nascimento = New DateTime(1975, 10, 19),
                                      .Telefone = "5555 0100", .Email = "paulo.almeida@mail.example",
                                       .Estado = "SP"})

        lista.Add(New Contato() With {.Nome = "Armando", .Sobrenome = "Soares",
                                      .Nascimento = New DateTime(1973, 12, 9),
                                      .Telefone = "9553 8487", .Email = "armando@net.com.br",
                                       .Estado = "RJ"})

        lista.Add(New Contato() With {.Nome = "Natalia", .Sobrenome = "Bueno",
                                      .Nascimento = New DateTime(1959, 10, 3),
                                      .Telefone = "8999 1154", .Email = "natbueg@net.com.br",
                                       .Estado = "MG"})

        lista.Add(New Contato() With {.Nome = "Jefferson", .Sobrenome = "Chaves",
                                      .Nascimento = New DateTime(1980, 12, 16),
                                      .Telefone = "9602 6774", .Email = "jeffchav@net.com.br",
                                       .Estado = "SP"})

        lista.Add(New Contato() With {.Nome = "Carla", .Sobrenome = "Andrade",
                                      .Nascimento = New DateTime(1985, 2, 10),
                                      .Telefone = "8303 6030", .Email = "carla@net.com.br",
                                       .Estado = "PR"})

        lista.Add(New Contato() With {.Nome = "Jonas", .Sobrenome = "Kagel",
                                    .Nascimento = New DateTime(1960, 2, 20),
                                    .Telefone = "9907 5462", .Email = "jonas@net.com.br",
                                     .Estado = "RJ"})

        lista.Add(New Contato() With {.Nome = "Maria", .Sobrenome = "Siqueira",
                              .Nascimento = New DateTime(1991, 10, 21),
                              .Telefone = "9918 2789", .Email = "mariasiq@net.com.br",
                               .Estado = "SP"})

        ' This is the earliest birth date in the set (1946); the latest is 1991, in the entry just
        ' above, a 45-year span.
        lista.Add(New Contato() With {.Nome = "Bruno", .Sobrenome = "Sanches",
                           .Nascimento = New DateTime(1946, 5, 18),
                           .Telefone = "8715 9920", .Email = "bruno@net.com.br",
                           .Estado = "MG"})

        lista.Add(New Contato() With {.Nome = "Mario", .Sobrenome = "Ferreira",
                          .Nascimento = New DateTime(1977, 9, 17),
                          .Telefone = "9902 3644", .Email = "mariofer@net.com.br",
                           .Estado = "RS"})

        lista.Add(New Contato() With {.Nome = "Ariel", .Sobrenome = "Santos",
                          .Nascimento = New DateTime(1962, 5, 23),
                          .Telefone = "9837 1656", .Email = "ariel@net.com.br",
                          .Estado = "RJ"})

        ' Grouped by Estado, the ten entries give SP 3, RJ 3, MG 2, PR 1 and RS 1.
        Return lista

    End Function

End Class
