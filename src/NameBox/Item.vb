' Holds the parts of a person or firm name and joins them into one display string through
' Complete. Each property setter stores its value and then raises the argument-less Refresh event,
' so listeners learn of every single change and must read the properties again themselves.
' Complete reads only the six properties and keeps no state of its own. It can therefore be called
' at any time, before or after any of the setters.
Namespace NameBox

    Public Class Item
        Protected m_Firm As String
        Protected m_Title As String
        Protected m_Name As String
        Protected m_SecondName As String
        Protected m_LastName As String
        Protected m_TitleStrange As String
        Public Event Refresh As RefreshEventHandler


#Region "Constructor"

        ''' <summary>
        ''' Every part starts as an empty string. Each of these assignments raises Refresh before
        ''' any outside handler can have been attached.
        ''' </summary>
        Public Sub New()
            Firm = String.Empty
            Title = String.Empty
            Name = String.Empty
            SecondName = String.Empty
            LastName = String.Empty
            TitleStrange = String.Empty
        End Sub

        ''' <summary>
        ''' Assigns through the properties, not the fields, so Refresh is raised six times during
        ''' construction. A Nothing argument is stored as Nothing, which Complete treats like an
        ''' empty string because the VB string = operator counts Nothing as equal to String.Empty.
        ''' </summary>
        Public Sub New(ByVal firm As String, ByVal title As String, ByVal name As String, ByVal secondname As String, ByVal lastname As String, ByVal TitleStrange As String)
            Me.Firm = firm
            Me.Title = title
            Me.Name = name
            Me.SecondName = secondname
            Me.LastName = lastname
            Me.TitleStrange = TitleStrange
        End Sub

#End Region

#Region "Property"

        Public Property Firm() As String
            Get
                Return m_Firm
            End Get
            Set(ByVal value As String)
                m_Firm = value
                RaiseEvent Refresh()
            End Set
        End Property

        Public Property Title() As String
            Get
                Return m_Title
            End Get
            Set(ByVal value As String)
                m_Title = value
                RaiseEvent Refresh()
            End Set
        End Property

        Public Property Name() As String
            Get
                Return m_Name
            End Get
            Set(ByVal value As String)
                m_Name = value
                RaiseEvent Refresh()
            End Set
        End Property

        Public Property SecondName() As String
            Get
                Return m_SecondName
            End Get
            Set(ByVal value As String)
                m_SecondName = value
                RaiseEvent Refresh()
            End Set
        End Property

        Public Property LastName() As String
            Get
                Return m_LastName
            End Get
            Set(ByVal value As String)
                m_LastName = value
                RaiseEvent Refresh()
            End Set
        End Property

        Public Property TitleStrange() As String
            Get
                Return m_TitleStrange
            End Get
            Set(ByVal value As String)
                m_TitleStrange = value
                RaiseEvent Refresh()
            End Set
        End Property

#End Region


        ''' <summary>
        ''' Builds the name in a fixed order: firm, " di", title, name, second name, last name,
        ''' suffix title. A space goes before a part only when text already precedes it, so no
        ''' leading or doubled spaces appear. For Firm "F", Name "N", LastName "L" and the other
        ''' parts empty, the result is "F di N L". With every part empty it returns an empty string.
        ''' </summary>
        Public Function Complete() As String
            Dim fullName As String = String.Empty


            If Not Firm = String.Empty Then
                fullName = Firm
            End If

            ' The " di" link is added only when there is a firm and also a first or last name. A
            ' firm followed only by a title or a second name gets no link.
            If (Not Name = String.Empty Or Not LastName = String.Empty) And Not Firm = String.Empty Then
                fullName &= " di"
            End If

            'Title
            If Not Title = fenlaVio.Common.Constant.Empty.Display And Not Title = String.Empty Then
                ' A title equal to the shared Empty.Display constant is left out, just like an
                ' empty one.
                If Not fullName = String.Empty Then
                    fullName &= " "
                End If
                fullName &= Title
            End If

            If Not Name = String.Empty Then
                If Not fullName = String.Empty Then
                    fullName &= " "
                End If
                fullName &= Name
            End If

            'Add secondname
            If Not SecondName = String.Empty Then
                If Not fullName = String.Empty Then
                    fullName &= " "
                End If
                fullName &= SecondName
            End If

            If Not LastName = String.Empty Then
                If Not fullName = String.Empty Then
                    fullName &= " "
                End If
                fullName &= LastName
            End If

            ' The suffix title follows the same rule: the Empty.Display constant and an empty
            ' string both leave it out.
            If Not TitleStrange = fenlaVio.Common.Constant.Empty.Display And Not TitleStrange = String.Empty Then
                If Not fullName = String.Empty Then
                    fullName &= " "
                End If
                fullName &= TitleStrange
            End If

            Return fullName
        End Function

#Region "Delegation"
        ''' <summary>
        ''' Refresh passes no arguments, so a handler cannot tell which property changed or what its
        ''' new value is.
        ''' </summary>
        Public Delegate Sub RefreshEventHandler()

#End Region


    End Class

End Namespace
