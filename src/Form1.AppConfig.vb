' Holds, as a nested serializable class with auto-properties and no logic, every value the form
' keeps: equipment prices and their SAV counterparts, cable prices, labour and supplement figures,
' panel surfaces, customer contact details and three selection indices. A freshly constructed
' instance has every Decimal and Integer at zero and every String at Nothing.
Partial Public Class Form1
    Inherits Form

    <Serializable>
    Partial Public Class AppConfig
        ''' <summary>
        ''' Equipment unit prices, thirteen in all: inverters, panels, batteries and enclosures.
        ''' </summary>
        Public Property PrixOnduleur3K5 As Decimal
        Public Property PrixOnduleur15 As Decimal
        Public Property PrixOnduleur10 As Decimal
        Public Property PrixPanneauSolaire600W As Decimal
        Public Property PrixPanneauSolaire700W As Decimal
        Public Property PrixBatterie5K As Decimal
        Public Property PrixBatterie10K As Decimal
        Public Property PrixBatterie15K As Decimal
        Public Property PrixCoffretPv1E1S As Decimal
        Public Property PrixCoffretPv2E2S As Decimal
        Public Property PrixCoffretBatterie2E1S As Decimal
        Public Property PrixCoffretBatterie4E3S As Decimal
        Public Property PrixCoffretAc As Decimal
        ''' <summary>
        ''' Each of these thirteen mirrors one price above under the same name plus the SAV suffix,
        ''' though the 10 and 15 inverter entries appear in swapped order.
        ''' </summary>
        Public Property PrixOnduleur3K5SAV As Decimal
        Public Property PrixOnduleur10SAV As Decimal
        Public Property PrixOnduleur15SAV As Decimal
        Public Property PrixPanneauSolaire600WSAV As Decimal
        Public Property PrixPanneauSolaire700WSAV As Decimal
        Public Property PrixBatterie5KSAV As Decimal
        Public Property PrixBatterie10KSAV As Decimal
        Public Property PrixBatterie15KSAV As Decimal
        Public Property PrixCoffretPv1E1SSAV As Decimal
        Public Property PrixCoffretPv2E2SSAV As Decimal
        Public Property PrixCoffretBatterie2E1SSAV As Decimal
        Public Property PrixCoffretBatterie4E3SSAV As Decimal
        Public Property PrixCoffretAcSAV As Decimal
        ''' <summary>
        ''' Cable prices, with Longeur3G25 a Decimal length kept beside them.
        ''' </summary>
        Public Property Prix3G16 As Decimal
        Public Property Prix3G25 As Decimal
        Public Property Longeur3G25 As Decimal
        ''' <summary>
        ''' Mo-prefixed figures follow the same component grouping as the prices.
        ''' </summary>
        Public Property MoOnduleur As Decimal
        Public Property MoBatterie As Decimal
        Public Property MoCoffretBatterie As Decimal
        Public Property MoCoffretPv As Decimal
        Public Property MoCoffretAc As Decimal
        Public Property MoPoseur As Decimal
        Public Property PourcentageGestionKit As Decimal
        ''' <summary>
        ''' Supplements keyed by installation size, with separate SAV and carport entries.
        ''' </summary>
        Public Property ComplementSav As Decimal
        Public Property Complement3K5 As Decimal
        Public Property Complement6K As Decimal
        Public Property Complement9K As Decimal
        Public Property Complement12K As Decimal
        Public Property Complement15K As Decimal
        Public Property Complement20K As Decimal
        Public Property Complement28K As Decimal
        Public Property ComplementCarport As Decimal
        ''' <summary>
        ''' Per-panel surfaces, stored as Decimal unlike the roof surface below.
        ''' </summary>
        Public Property SurfacePanneau600W As Decimal
        Public Property SurfacePanneau700W As Decimal
        Public Property Nom As String
        Public Property Prenom As String
        Public Property Adresse As String
        Public Property CP As String
        Public Property Ville As String
        Public Property TelFixe As String
        Public Property TelMob As String
        Public Property Mail As String
        ''' <summary>
        ''' SurfaceToiture, Amperage and DistanceEdf are Strings, so any arithmetic on them needs
        ''' parsing first, and an unset value is Nothing rather than empty.
        ''' </summary>
        Public Property SurfaceToiture As String
        Public Property CompteurType As String
        Public Property Amperage As String
        Public Property DistanceEdf As String
        ''' <summary>
        ''' Integer indices, left at zero when never assigned.
        ''' </summary>
        Public Property IdxOnd As Integer
        Public Property IdxQteOnd As Integer
        Public Property IdxPan As Integer
    End Class

End Class
