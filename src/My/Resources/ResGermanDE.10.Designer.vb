Namespace My.Resources

    Partial Friend Class ResGermanDE

        Friend Shared ReadOnly Property X060() As String
            Get
                Return ResourceManager.GetString("X060", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property X061() As String
            Get
                Return ResourceManager.GetString("X061", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property X062() As String
            Get
                Return ResourceManager.GetString("X062", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property X063() As String
            Get
                Return ResourceManager.GetString("X063", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property X064() As String
            Get
                Return ResourceManager.GetString("X064", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property X065() As String
            Get
                Return ResourceManager.GetString("X065", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property X066() As String
            Get
                Return ResourceManager.GetString("X066", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property X067() As String
            Get
                Return ResourceManager.GetString("X067", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property X068() As String
            Get
                Return ResourceManager.GetString("X068", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property X069() As String
            Get
                Return ResourceManager.GetString("X069", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property X070() As String
            Get
                Return ResourceManager.GetString("X070", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property X071() As String
            Get
                Return ResourceManager.GetString("X071", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property X072() As String
            Get
                Return ResourceManager.GetString("X072", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property X073() As String
            Get
                Return ResourceManager.GetString("X073", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property X074() As String
            Get
                Return ResourceManager.GetString("X074", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property X075() As String
            Get
                Return ResourceManager.GetString("X075", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property X076() As String
            Get
                Return ResourceManager.GetString("X076", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property X077() As String
            Get
                Return ResourceManager.GetString("X077", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property X078() As String
            Get
                Return ResourceManager.GetString("X078", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property X079() As String
            Get
                Return ResourceManager.GetString("X079", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property X080() As String
            Get
                Return ResourceManager.GetString("X080", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property X081() As String
            Get
                Return ResourceManager.GetString("X081", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property X082() As String
            Get
                Return ResourceManager.GetString("X082", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property X083() As String
            Get
                Return ResourceManager.GetString("X083", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property X084() As String
            Get
                Return ResourceManager.GetString("X084", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property X085() As String
            Get
                Return ResourceManager.GetString("X085", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property X086() As String
            Get
                Return ResourceManager.GetString("X086", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property X087() As String
            Get
                Return ResourceManager.GetString("X087", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property X088() As String
            Get
                Return ResourceManager.GetString("X088", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property X089() As String
            Get
                Return ResourceManager.GetString("X089", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property X090() As String
            Get
                Return ResourceManager.GetString("X090", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property X091() As String
            Get
                Return ResourceManager.GetString("X091", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property X092() As String
            Get
                Return ResourceManager.GetString("X092", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property X093() As String
            Get
                Return ResourceManager.GetString("X093", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property X094() As String
            Get
                Return ResourceManager.GetString("X094", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property X095() As String
            Get
                Return ResourceManager.GetString("X095", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property X096() As String
            Get
                Return ResourceManager.GetString("X096", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property X097() As String
            Get
                Return ResourceManager.GetString("X097", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property X098() As String
            Get
                Return ResourceManager.GetString("X098", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property X099() As String
            Get
                Return ResourceManager.GetString("X099", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
