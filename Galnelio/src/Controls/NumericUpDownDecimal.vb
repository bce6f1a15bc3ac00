Namespace Galnelio.Controls

    ''' <summary>A number field for decimal values, with its limits and value under the names the pages use.</summary>
    Public Class NumericUpDownDecimal
        Inherits NumericUpDown

        ''' <summary>
        ''' MaximumValue and _Maximum both set the number field's own Maximum. A maximum below the
        ''' current value pulls the value down to it, as the Windows Forms number field does.
        ''' </summary>
        Public Property MaximumValue As Decimal
            Get
                Return Maximum
            End Get
            Set(ByVal value As Decimal)
                Maximum = value
            End Set
        End Property

        Public Property _Maximum As Decimal
            Get
                Return Maximum
            End Get
            Set(ByVal value As Decimal)
                Maximum = value
            End Set
        End Property

        ''' <summary>
        ''' MinimumValue and _Minimum both set the number field's own Minimum, which likewise pulls
        ''' a smaller current value up to the new limit.
        ''' </summary>
        Public Property MinimumValue As Decimal
            Get
                Return Minimum
            End Get
            Set(ByVal value As Decimal)
                Minimum = value
            End Set
        End Property

        Public Property _Minimum As Decimal
            Get
                Return Minimum
            End Get
            Set(ByVal value As Decimal)
                Minimum = value
            End Set
        End Property

        ''' <summary>
        ''' Setting Value outside Minimum..Maximum throws ArgumentOutOfRangeException, so the limits
        ''' must be set before the value.
        ''' </summary>
        Public Property _Value As Decimal
            Get
                Return Value
            End Get
            Set(ByVal value As Decimal)
                Me.Value = value
            End Set
        End Property

    End Class

End Namespace
