''' <summary>
''' Holds one phone call record (number, duration, whether it was received, and when) and builds a
''' fixed in-memory set of such records for the console examples. DadosTeste builds a new list on
''' every call, so a caller can sort or change it without affecting later calls. The examples join
''' Numero against contact phone numbers, then filter, group and aggregate on the other fields.
''' </summary>
Public Class LogChamadas
    ''' <summary>
    ''' Matched against contact phone numbers by exact string equality in the joins, so the middle
    ''' space and all other formatting must match the contact data character for character.
    ''' </summary>
    Public Property Numero As String
    ''' <summary>
    ''' The examples print it as minutes, and Exemplo4 sums and averages it for each number.
    ''' </summary>
    Public Property Duracao As Integer
    ''' <summary>
    ''' True marks an incoming call. Exemplo4 keeps only these, so False entries appear only in the
    ''' plain join of Exemplo3.
    ''' </summary>
    Public Property Recebida As Boolean
    ''' <summary>
    ''' Holds both the day and the time of day. Exemplo3 prints it with a day, an abbreviated month
    ''' and a 24-hour time pattern.
    ''' </summary>
    Public Property Data As Date

    ''' <summary>
    ''' Returns 28 records. Several numbers repeat, which gives the grouping in Exemplo4 more than
    ''' one call per number. For example, the received calls of 9553 8487 last 2, 3, 5 and 21
    ''' minutes, which gives a count of 4, a total of 31 and an average of 7.75.
    ''' </summary>
    Public Shared Function DadosTeste() As List(Of LogChamadas)
        Dim ligacoes As New List(Of LogChamadas)
        ' Date is the Visual Basic alias for System.DateTime, so this entry builds the same type
        ' as the New Date entries below.
        ligacoes.Add(New LogChamadas With {.Numero = "9553 8487", .Duracao = 2, .Recebida = True,
                                           .Data = New DateTime(2014, 8, 7, 8, 12, 0)})
        ligacoes.Add(New LogChamadas With {.Numero = "8999 1154", .Duracao = 15, .Recebida = True,
                                           .Data = New Date(2014, 8, 7, 9, 23, 0)})
        ligacoes.Add(New LogChamadas With {.Numero = "9602 6774", .Duracao = 1, .Recebida = False,
                                           .Data = New Date(2014, 8, 7, 10, 5, 0)})
        ligacoes.Add(New LogChamadas With {.Numero = "8303 6030", .Duracao = 2, .Recebida = False,
                                           .Data = New Date(2014, 8, 7, 10, 35, 0)})
        ligacoes.Add(New LogChamadas With {.Numero = "9907 5462", .Duracao = 4, .Recebida = True,
                                           .Data = New Date(2014, 8, 7, 11, 15, 0)})
        ligacoes.Add(New LogChamadas With {.Numero = "9553 8487", .Duracao = 15, .Recebida = False,
                                           .Data = New Date(2014, 8, 7, 13, 12, 0)})
        ligacoes.Add(New LogChamadas With {.Numero = "9553 8487", .Duracao = 3, .Recebida = True,
                                           .Data = New Date(2014, 8, 7, 13, 47, 0)})
        ligacoes.Add(New LogChamadas With {.Numero = "9907 5462", .Duracao = 1, .Recebida = False,
                                           .Data = New Date(2014, 8, 7, 20, 34, 0)})
        ligacoes.Add(New LogChamadas With {.Numero = "9907 5462", .Duracao = 3, .Recebida = False,
                                           .Data = New Date(2014, 8, 8, 10, 10, 0)})
        ligacoes.Add(New LogChamadas With {.Numero = "8303 6030", .Duracao = 23, .Recebida = False,
                                           .Data = New Date(2014, 8, 8, 10, 40, 0)})
        ligacoes.Add(New LogChamadas With {.Numero = "9918 2789", .Duracao = 3, .Recebida = False,
                                           .Data = New Date(2014, 8, 8, 14, 0, 0)})
        ligacoes.Add(New LogChamadas With {.Numero = "9918 2789", .Duracao = 7, .Recebida = True,
                                           .Data = New Date(2014, 8, 8, 14, 37, 0)})
        ligacoes.Add(New LogChamadas With {.Numero = "9902 3644", .Duracao = 6, .Recebida = True,
                                           .Data = New Date(2014, 8, 8, 15, 23, 0)})
        ligacoes.Add(New LogChamadas With {.Numero = "9602 6774", .Duracao = 20, .Recebida = True,
                                           .Data = New Date(2014, 8, 8, 17, 12, 0)})
        ' From here on, the entries fall in earlier months than the first fourteen, so the list is
        ' not in time order. No example sorts by Data, so the join output follows this insertion
        ' order.
        ligacoes.Add(New LogChamadas With {.Numero = "9553 8487", .Duracao = 5, .Recebida = True,
                                           .Data = New Date(2014, 7, 12, 8, 12, 0)})
        ligacoes.Add(New LogChamadas With {.Numero = "8999 1154", .Duracao = 12, .Recebida = True,
                                           .Data = New Date(2014, 6, 14, 9, 23, 0)})
        ligacoes.Add(New LogChamadas With {.Numero = "9602 6774", .Duracao = 10, .Recebida = False,
                                           .Data = New Date(2014, 7, 9, 10, 5, 0)})
        ligacoes.Add(New LogChamadas With {.Numero = "8303 6030", .Duracao = 22, .Recebida = False,
                                           .Data = New Date(2014, 7, 5, 10, 35, 0)})
        ligacoes.Add(New LogChamadas With {.Numero = "9907 5462", .Duracao = 9, .Recebida = True,
                                           .Data = New Date(2014, 6, 7, 11, 15, 0)})
        ligacoes.Add(New LogChamadas With {.Numero = "9553 8487", .Duracao = 10, .Recebida = False,
                                           .Data = New Date(2014, 6, 7, 13, 12, 0)})
        ligacoes.Add(New LogChamadas With {.Numero = "9553 8487", .Duracao = 21, .Recebida = True,
                                           .Data = New Date(2014, 7, 7, 13, 47, 0)})
        ligacoes.Add(New LogChamadas With {.Numero = "9907 5462", .Duracao = 7, .Recebida = False,
                                           .Data = New Date(2014, 7, 7, 20, 34, 0)})
        ligacoes.Add(New LogChamadas With {.Numero = "9907 5462", .Duracao = 2, .Recebida = False,
                                           .Data = New Date(2014, 6, 8, 10, 10, 0)})
        ligacoes.Add(New LogChamadas With {.Numero = "8303 6030", .Duracao = 3, .Recebida = False,
                                           .Data = New Date(2014, 6, 8, 10, 40, 0)})
        ligacoes.Add(New LogChamadas With {.Numero = "9918 2789", .Duracao = 32, .Recebida = False,
                                           .Data = New Date(2014, 7, 8, 14, 0, 0)})
        ligacoes.Add(New LogChamadas With {.Numero = "9918 2789", .Duracao = 13, .Recebida = True,
                                           .Data = New Date(2014, 7, 8, 14, 37, 0)})
        ligacoes.Add(New LogChamadas With {.Numero = "9902 3644", .Duracao = 16, .Recebida = True,
                                           .Data = New Date(2014, 5, 8, 15, 23, 0)})
        ligacoes.Add(New LogChamadas With {.Numero = "9602 6774", .Duracao = 24, .Recebida = True,
                                           .Data = New Date(2014, 6, 8, 17, 12, 0)})

        ' The list is created locally and no other reference to it is kept here.
        Return ligacoes

    End Function

End Class
