''' <summary>
''' Binds the layout of the quantitative details of a return to a strongly typed class derived from
''' ReportClass.
''' </summary>
Public Class QuatitDet
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    ''' <summary>
    ''' Short file name of the .rpt layout. The empty setter makes it a constant.
    ''' </summary>
    Public Overrides Property ResourceName As String
        Get
            Return "QuatitDet.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class
