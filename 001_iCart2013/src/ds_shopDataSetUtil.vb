Namespace ds_shopDataSetUtil

    Public Class DesignerUtil

        '''<summary>
        '''True only inside the forms designer; the typed result sets then use the designer's path.
        '''</summary>
        Public Shared ReadOnly Property IsDesignTime() As Boolean
            Get
                Return False
            End Get
        End Property
    End Class
End Namespace
