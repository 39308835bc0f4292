' Holds one postal address as six string parts and formats it for display. Each property setter
' stores its value and then raises Refresh, so a listener hears about every assignment, even one
' that leaves the value unchanged. Complete reads the parts back through the properties and joins
' the non-empty ones, with province placed before country.
Namespace AddressBox
Public Class Item

    Protected m_Name As String
    Protected m_Number As String
    Protected m_Code As String
    Protected m_City As String
    Protected m_Country As String
    Protected m_Province As String

    ''' <summary>
    ''' Assigns through the property setters, so Refresh is raised six times, though no handler can
    ''' be attached yet while the object is still being built.
    ''' </summary>
    Public Sub New()
        Name = String.Empty
        Number = String.Empty
        Code = String.Empty
        City = String.Empty
        Country = String.Empty
        Province = String.Empty
    End Sub
    Public Sub New(name As String, number As String, code As String, city As String, country As String, province As String)
        Me.Name = name
        Me.Number = number
        Me.Code = code
        Me.City = city
        Me.Country = country
        Me.Province = province
    End Sub

    Public Property Name() As String
        Get
            Return m_Name
        End Get
        Set(value As String)
            m_Name = value
            RaiseEvent Refresh()
        End Set
    End Property
    Public Property Number() As String
        Get
            Return m_Number
        End Get
        Set(value As String)
            m_Number = value
            RaiseEvent Refresh()
        End Set
    End Property
    Public Property Code() As String
        Get
            Return m_Code
        End Get
        Set(value As String)
            m_Code = value
            RaiseEvent Refresh()
        End Set
    End Property
    Public Property City() As String
        Get
            Return m_City
        End Get
        Set(value As String)
            m_City = value
            RaiseEvent Refresh()
        End Set
    End Property
    Public Property Country() As String
        Get
            Return m_Country
        End Get
        Set(value As String)
            m_Country = value
            RaiseEvent Refresh()
        End Set
    End Property
    Public Property Province() As String
        Get
            Return m_Province
        End Get
        Set(value As String)
            m_Province = value
            RaiseEvent Refresh()
        End Set
    End Property

    ''' <summary>
    ''' Appends each non-empty part, putting a single space before it only when something is already
    ''' there, so no leading or trailing spaces appear; the number gets an "n. " prefix. Example:
    ''' Name "Main St", Number "5", City "Rome", others empty gives "Main St n. 5 Rome"; all parts
    ''' empty gives an empty string.
    ''' </summary>
    Public Function Complete() As String
        Dim address As String = String.Empty

        ' VB string comparison treats Nothing as equal to an empty string, so parts left as
        ' Nothing are skipped too.
        If Me.Name <> String.Empty Then
            address = Me.Name
        End If

        If Me.Number <> String.Empty Then
            If address <> String.Empty Then
                address &= " "
            End If
            address &= "n. " & Me.Number
        End If

        If Me.Code <> String.Empty Then
            If address <> String.Empty Then
                address &= " "
            End If
            address &= Me.Code
        End If

        If Me.City <> String.Empty Then
            If address <> String.Empty Then
                address &= " "
            End If
            address &= Me.City
        End If

        If Me.Province <> String.Empty Then
            If address <> String.Empty Then
                address &= " "
            End If
            address &= Me.Province
        End If

        If Me.Country <> String.Empty Then
            If address <> String.Empty Then
                address &= " "
            End If
            address &= Me.Country
        End If

        Return address
    End Function

    Public Event Refresh()
End Class
End Namespace
