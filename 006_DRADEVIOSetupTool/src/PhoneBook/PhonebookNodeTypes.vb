' Phonebook node kinds; TypeNone is zero, then PhonebookNode through UserNode run from 1 to 4.
Namespace PhoneBook
Public Enum PhonebookNodeTypes
    TypeNone = 0
    PhonebookNode
    ServerNode
    GroupNode
    UserNode
End Enum
End Namespace
