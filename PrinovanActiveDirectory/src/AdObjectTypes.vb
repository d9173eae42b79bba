' Directory object kinds that pick each tree node's icon.
Option Explicit On

Public Enum AdObjectTypes
    ADroot = 0
    Computer = 1
    Container = 2
    Group = 3
    OrganizationalUnit = 4
    User = 5
End Enum
