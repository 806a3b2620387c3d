''' <summary>
''' Declares a parameterless delegate f and two enums, one of token kinds and one of search fields.
''' </summary>
Friend Delegate Sub f()

Namespace CYBENIX

    Friend Enum CurrentToken
        Skip = 0
        LoginID = 1
        FullName = 2
        ArabicName = 3
        Telephone = 4
        Fax = 5
        Email = 6
        Address = 7
        UserID = 8
        ''' <summary>
        ''' No member has the value 9, so casting 9 to this enum gives an unnamed value.
        ''' </summary>
        Mobile = 10
        AssociatedBroker = 11
        ZipCode = 12
        tradingStatus = 13
        groupName = 14
    End Enum

    Friend Enum SearchField
        FullName
        LoginID
        ArabicName
        Telephone
        Email
        Mobile
        Nin
    End Enum

End Namespace
