' Declares the private backing fields, one for each property accessor in the other part of
' LargeEmployee. Each field starts at its type's default: Nothing for strings, the byte array and
' nullables, and 0 for the Integer.
Partial Public Class LargeEmployee
    Private _address As String
    Private _birthDate As Nullable(Of DateTime)
    Private _city As String
    Private _country As String
    Private _employeeID As Integer
    Private _extension As String
    Private _firstName As String
    Private _hireDate As Nullable(Of DateTime)
    Private _homePhone As String
    Private _lastName As String
    Private _notes As String
    Private _photo() As Byte
    Private _photoPath As String
    Private _postalCode As String
    Private _region As String
    Private _reportsTo As Nullable(Of Integer)
    Private _title As String
    Private _titleOfCourtesy As String

End Class
