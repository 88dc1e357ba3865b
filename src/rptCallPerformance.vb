Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports System.ComponentModel


''' <summary>
''' Typed wrapper for the embedded report layout. Its section properties look sections up by
''' position in ReportDefinition.Sections.
''' </summary>
Public Class rptCallPerformance
    Inherits ReportClass

    ''' <summary>
    ''' The setter ignores assignments, so the report always loads the same embedded layout name.
    ''' </summary>
    Public Overrides Property ResourceName() As String
        Get
            Return "rptCallPerformance.rpt"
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

    ''' <summary>
    ''' Returns the same fixed name as ResourceName, and also ignores assignments.
    ''' </summary>
    Public Overrides Property FullResourceName() As String
        Get
            Return "rptCallPerformance.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property

    ''' <summary>
    ''' Section1 to Section5 map to indexes 0 to 4. If sections are added or reordered in the
    ''' layout, these properties return different sections.
    ''' </summary>
    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
      Public ReadOnly Property Section1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(0)
        End Get
    End Property
    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
            Public ReadOnly Property Section2() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(1)
        End Get
    End Property
    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
            Public ReadOnly Property Section3() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(2)
        End Get
    End Property
    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
            Public ReadOnly Property Section4() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(3)
        End Get
    End Property
    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
            Public ReadOnly Property Section5() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(4)
        End Get
    End Property

End Class

' Below is a cached version of this report.
' To use the cached version, you can instantiate the CachedrptCallPerformance class, and use it as the report source on a CrystalReportViewer control.
'
' To use the non-cached version of the report, simply instantiate the rptCallPerformance report object as usual.


<ToolboxBitmap(GetType(ExportOptions), "report.bmp")> _
Public Class CachedrptCallPerformance
    Inherits Component
    Implements ICachedReport

    Public Sub New()
        MyBase.New()
    End Sub

#Region "ICachedReport Methods"

    ''' <summary>
    ''' Key is left as Nothing, so this method never supplies a custom cache key.
    ''' </summary>
    Public Overridable Function GetCustomizedCacheKey(ByVal request As CrystalDecisions.Shared.RequestContext) As String Implements CrystalDecisions.ReportSource.ICachedReport.GetCustomizedCacheKey
        ' The default cache key is produced internally by CrystalReportSource or CrystalReportViewer, according to 
        ' well-known report parameters. For example, two requests for the same report with the
        ' same parameter values should produce the same key, whereas requests for the same
        ' report but with different parameter values should produce different keys.
        ' 
        ' However the default may not always be desirable. For example, VaryByCustomString 
        ' can be implemented to make two requests for the same report and different 
        ' parameters produce the *same* cache key (such as when a parameter change does not affect
        ' the report output, so the duplication in the cache would be redundant.)
        Dim Key As String = Nothing

        
        Return Key
    End Function

    Public Overridable Function CreateReport() As CrystalDecisions.CrystalReports.Engine.ReportDocument Implements CrystalDecisions.ReportSource.ICachedReport.CreateReport
        Dim Report As New rptCallPerformance()
        ' The new report gets this component's Site, so it sits in the same container as the
        ' component that created it.
        Report.Site = Me.Site

        Return Report
    End Function

    ''' <summary>
    ''' Always reports itself as cacheable. Setting this property has no effect.
    ''' </summary>
    Public Overridable Property IsCacheable() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.IsCacheable
        Get
            
            Return True
        End Get
        Set(ByVal value As Boolean)
            ' Do nothing
        End Set
    End Property

    ''' <summary>
    ''' Always False. Setting this property has no effect.
    ''' </summary>
    Public Overridable Property ShareDBLogonInfo() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.ShareDBLogonInfo
        Get
            
            Return False
        End Get
        Set(ByVal value As Boolean)
            ' Do nothing
        End Set
    End Property

    Public Overridable Property CacheTimeOut() As TimeSpan Implements CrystalDecisions.ReportSource.ICachedReport.CacheTimeOut
        Get
            ' The timeout is fixed at the library default, and assigned values are discarded.
            Return CachedReportConstants.DEFAULT_TIMEOUT
        End Get
        Set(ByVal value As TimeSpan)
            ' Do not do anything.  
        End Set
    End Property

#End Region

End Class
