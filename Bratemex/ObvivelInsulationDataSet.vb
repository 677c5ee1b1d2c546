''' <summary>
''' The insulation catalogue (ObvivelInsulation.&lt;culture&gt;.mdb, connection string
''' My.Settings.ObvivelInsulationConnectionString): insulations and foils, with the columns that
''' frmDatabaze's grids and frmSelectMatFromDB read.
''' </summary>
Public Class ObvivelInsulationDataSet
    Inherits DataSet

    Public ReadOnly Property Izolace As IzolaceDataTable
    Public ReadOnly Property Fólie As FólieDataTable

    Public Sub New()
        DataSetName = "ObvivelInsulationDataSet"
        _Izolace = New IzolaceDataTable()
        _Fólie = New FólieDataTable()
        Tables.AddRange({Izolace, Fólie})
    End Sub

    ''' <summary>
    ''' Insulations: type, declared λ0 [W/(m·K)], µ [-], emissivity [-], cp [J/(kg·K)], ρ [kg/m³], web
    ''' page, colour, whether it is a pipe insulation, the thicknesses made, catalogue year.
    ''' </summary>
    Public Class IzolaceDataTable
        Inherits DatabazeTable
        Public Sub New()
            MyBase.New("Izolace")
            AddColumns(GetType(String), "Název", "Typ", "web", "color", "tloušťky")
            AddColumns(GetType(Double), "Lambda0", "FaktorDifOdporu", "emisivita", "cp", "hustota")
            AddColumns(GetType(Boolean), "Potrubí")
            AddColumns(GetType(Short), "Katalog")
        End Sub
    End Class

    ''' <summary>Foils: equivalent diffusion thickness Sd [m], thermal resistance R [m²·K/W], colour.</summary>
    Public Class FólieDataTable
        Inherits DatabazeTable
        Public Sub New()
            MyBase.New("Fólie")
            AddColumns(GetType(String), "Název", "Color")
            AddColumns(GetType(Double), "Sd", "R")
        End Sub
    End Class
End Class

Namespace ObvivelInsulationDataSetTableAdapters

    Public Class IzolaceTableAdapter
        Inherits TableAdapterBase(Of ObvivelInsulationDataSet.IzolaceDataTable)
        Public Sub New()
            MyBase.New("ObvivelInsulationConnectionString")
        End Sub
    End Class

    Public Class FólieLDSTableAdapter
        Inherits TableAdapterBase(Of ObvivelInsulationDataSet.FólieDataTable)
        Public Sub New()
            MyBase.New("ObvivelInsulationConnectionString")
        End Sub
    End Class

    ''' <summary>Saves ObvivelInsulationDataSet through the adapters that are set; a table without one is not saved.</summary>
    Public Class TableAdapterManager
        Inherits TableAdapterManagerBase

        Public Property FólieLDSTableAdapter As FólieLDSTableAdapter
        Public Property IzolaceTableAdapter As IzolaceTableAdapter

        Protected Overrides Function TableAdapters() As TableAdapterBase()
            Return {FólieLDSTableAdapter, IzolaceTableAdapter}
        End Function

        Public Overridable Function UpdateAll(dataSet As ObvivelInsulationDataSet) As Integer
            Return UpdateDataSet(dataSet)
        End Function
    End Class
End Namespace
