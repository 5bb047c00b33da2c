' Stand-in for the host's project structure (ISH.XMLStructure): the active project with its named
' data sources, and the current drawing document.
Imports ISH.ISH2DEngine.ISHDocuments

Namespace ISH.XMLStructure

    Public Class XMLProject
        Private Shared m_ActiveProject As XMLProject
        Public Shared Event ActiveProjectChanged(ByVal sender As Object, ByVal e As ActiveProjectChangedEventArgs)
        Public ReadOnly DataSources As New Dictionary(Of String, ISHDataSource)(StringComparer.OrdinalIgnoreCase)

        Public Shared Property ActiveProject As XMLProject
            Get
                Return m_ActiveProject
            End Get
            Set(value As XMLProject)
                m_ActiveProject = value
                RaiseEvent ActiveProjectChanged(Nothing, New ActiveProjectChangedEventArgs)
            End Set
        End Property

        Public Function GetDataSource(ByVal Name As String) As ISHDataSource
            Dim ds As ISHDataSource = Nothing
            DataSources.TryGetValue(Name, ds)
            Return ds
        End Function
    End Class

    Public Class ActiveProjectChangedEventArgs
        Inherits EventArgs
    End Class

End Namespace

Namespace ISH.XMLStructure.XMLDocument

    Public Class XMLDoc
        Public Shared Property CurrentXMLDoc As XMLDoc
        Public Property GraphDoc As ISHGDocument
    End Class

End Namespace
