''' <summary>
''' The materials database (Real.&lt;culture&gt;.mdb, connection string My.Settings.RealConnectionString):
''' construction materials, anchors, coatings and surfaces, with the columns that frmDatabaze's grids
''' and frmSelectMatFromDB read.
''' </summary>
Public Class RealDataSet
    Inherits DataSet

    Public ReadOnly Property Materiál As MateriálDataTable
    Public ReadOnly Property Hmoždinky As HmoždinkyDataTable
    Public ReadOnly Property Nátěry As NátěryDataTable
    Public ReadOnly Property Povrchy As PovrchyDataTable

    Public Sub New()
        DataSetName = "RealDataSet"
        _Materiál = New MateriálDataTable()
        _Hmoždinky = New HmoždinkyDataTable()
        _Nátěry = New NátěryDataTable()
        _Povrchy = New PovrchyDataTable()
        Tables.AddRange({Materiál, Hmoždinky, Nátěry, Povrchy})
    End Sub

    ''' <summary>Construction materials: design and characteristic λ [W/(m·K)], µ [-], ρ [kg/m³], cp [J/(kg·K)], colour.</summary>
    Public Class MateriálDataTable
        Inherits DatabazeTable
        Public Sub New()
            MyBase.New("Materiál")
            AddColumns(GetType(String), "Materiál", "color")
            AddColumns(GetType(Double), "lambda", "lambdaCharakteristicka", "FaktorDifOdporu", "hustota", "cp")
        End Sub
    End Class

    ''' <summary>Anchors: type and point thermal transmittance χ [W/K].</summary>
    Public Class HmoždinkyDataTable
        Inherits DatabazeTable
        Public Sub New()
            MyBase.New("Hmoždinky")
            AddColumns(GetType(String), "typ")
            AddColumns(GetType(Double), "bodový činitel prostupu tepla")
        End Sub
    End Class

    ''' <summary>Coatings: equivalent diffusion thickness Sd [m], thermal resistance R [m²·K/W], colour.</summary>
    Public Class NátěryDataTable
        Inherits DatabazeTable
        Public Sub New()
            MyBase.New("Nátěry")
            AddColumns(GetType(String), "Název", "Color")
            AddColumns(GetType(Double), "Sd", "R")
        End Sub
    End Class

    ''' <summary>Surfaces: name and emissivity [-].</summary>
    Public Class PovrchyDataTable
        Inherits DatabazeTable
        Public Sub New()
            MyBase.New("Povrchy")
            AddColumns(GetType(String), "Název")
            AddColumns(GetType(Double), "emisivita")
        End Sub
    End Class
End Class

Namespace RealDataSetTableAdapters

    Public Class MateriálTableAdapter
        Inherits TableAdapterBase(Of RealDataSet.MateriálDataTable)
        Public Sub New()
            MyBase.New("RealConnectionString")
        End Sub
    End Class

    Public Class HmoždinkyTableAdapter
        Inherits TableAdapterBase(Of RealDataSet.HmoždinkyDataTable)
        Public Sub New()
            MyBase.New("RealConnectionString")
        End Sub
    End Class

    Public Class NátěryTableAdapter
        Inherits TableAdapterBase(Of RealDataSet.NátěryDataTable)
        Public Sub New()
            MyBase.New("RealConnectionString")
        End Sub
    End Class

    Public Class PovrchyTableAdapter
        Inherits TableAdapterBase(Of RealDataSet.PovrchyDataTable)
        Public Sub New()
            MyBase.New("RealConnectionString")
        End Sub
    End Class

    ''' <summary>Saves RealDataSet through the adapters that are set; a table without one is not saved.</summary>
    Public Class TableAdapterManager
        Inherits TableAdapterManagerBase

        Public Property HmoždinkyTableAdapter As HmoždinkyTableAdapter
        Public Property MateriálTableAdapter As MateriálTableAdapter
        Public Property NátěryTableAdapter As NátěryTableAdapter
        Public Property PovrchyTableAdapter As PovrchyTableAdapter

        Protected Overrides Function TableAdapters() As TableAdapterBase()
            Return {HmoždinkyTableAdapter, MateriálTableAdapter, NátěryTableAdapter, PovrchyTableAdapter}
        End Function

        Public Overridable Function UpdateAll(dataSet As RealDataSet) As Integer
            Return UpdateDataSet(dataSet)
        End Function
    End Class
End Namespace
