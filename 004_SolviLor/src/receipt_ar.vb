' The built-in Arabic receipt report that Print_ticket uses when reports\receipt_ar.rpt is missing.
' Its layout is not rebuilt: under the Crystal Reports stand-in (stubs/CrystalReports) the class
' only names its report, and printing renders the data and parameters it is given as text.
Public Class receipt_ar
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "receipt_ar.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property

    Public Overrides Property NewGenerator() As Boolean
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)
            ' Do nothing
        End Set
    End Property

    Public Overrides Property FullResourceName() As String
        Get
            Return "SolviLor.receipt_ar.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property
End Class
