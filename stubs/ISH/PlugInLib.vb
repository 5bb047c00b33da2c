' Stand-in for the host's plug-in library (ISH.PlugInLib): the base class that the host loads, its
' attributes, the header bar and the plug-in manager. The host itself is played by stubs/Start.
Imports ISH.BLL.LROOE
Imports ISH.ISHCollections
Imports ISH.ISH2DEngine.ISHDocuments
Imports ISH.XMLStructure.XMLDocument

Namespace ISH.PlugInLib

    ''' <summary>The user control that the host puts into its container form.</summary>
    Public MustInherit Class AbstractPlugInUC
        Inherits UserControl

        Public Property PlugInManager As PlugInManager
        Public Property ContainerForm As Form
        Public Property ContainerFormMenu As MenuStrip

        Public MustOverride Sub SelectedGraphElementsChanged(ByVal Elements As ISHHashArrayList)
        Public MustOverride Sub GraphDocChanged(ByVal GraphDoc As ISHGDocument)
        Public MustOverride Sub InitializeContainerForm()
        Public MustOverride Function InitializePlugIn(ByVal GraphDoc As ISHGDocument, ByVal CurrXMLDoc As XMLDoc) As Boolean
        Public MustOverride Function ShutDownPlugIn() As Boolean
        Public MustOverride Sub XMLDocChanged(ByVal CurrXMLDoc As XMLDoc)
    End Class

    <AttributeUsage(AttributeTargets.Class)>
    Public Class PlugInInfoAttribute
        Inherits Attribute
        Public ReadOnly Name As String, Hidden As Boolean, Caption As String
        Public Sub New(ByVal Name As String, ByVal Hidden As Boolean, ByVal Caption As String)
            Me.Name = Name
            Me.Hidden = Hidden
            Me.Caption = Caption
        End Sub
    End Class

    <AttributeUsage(AttributeTargets.Class)>
    Public Class SecurityInfoAttribute
        Inherits Attribute
        Public ReadOnly Policy As String
        Public Sub New(ByVal Policy As String)
            Me.Policy = Policy
        End Sub
    End Class

    ''' <summary>The host's header bar: a title, a reports button and a help button.</summary>
    Public Class ucHeader
        Inherits UserControl

        Public Event HelpClicked As EventHandler
        Public Event ReportClicked As EventHandler
        Friend ReadOnly lblTitle As New Label With {.Dock = DockStyle.Fill, .Font = New Font("Arial", 14, FontStyle.Bold), .TextAlign = ContentAlignment.MiddleLeft}
        Friend ReadOnly cmdReports As New Button With {.Text = "Berichte", .Dock = DockStyle.Right, .Width = 90}
        Friend ReadOnly cmdHelp As New Button With {.Text = "Hilfe", .Dock = DockStyle.Right, .Width = 90}
        Private m_ShowReports As Boolean = True, m_ShowHelp As Boolean = True

        Public Sub New()
            Controls.AddRange(New Control() {lblTitle, cmdReports, cmdHelp})
            AddHandler cmdHelp.Click, Sub(s, e) RaiseEvent HelpClicked(Me, e)
            AddHandler cmdReports.Click, Sub(s, e) RaiseEvent ReportClicked(Me, e)
        End Sub

        Public Property Title As String
            Get
                Return lblTitle.Text
            End Get
            Set(value As String)
                lblTitle.Text = value
            End Set
        End Property

        Public Property ShowReports As Boolean
            Get
                Return m_ShowReports
            End Get
            Set(value As Boolean)
                m_ShowReports = value
                cmdReports.Visible = value
            End Set
        End Property

        Public Property ShowHelp As Boolean
            Get
                Return m_ShowHelp
            End Get
            Set(value As Boolean)
                m_ShowHelp = value
                cmdHelp.Visible = value
            End Set
        End Property
    End Class

    Public Class PlugInManager
        Public Shared Property Instance As New PlugInManager
        ''' <summary>The folder of the report definitions; the start lets the user name it.</summary>
        Public Shared Property ReportsPath As String = ""
        Public ReadOnly Property SecurityProvider As New LROOESecurityProvider

        ''' <summary>Plain help: shows the topic that it was given.</summary>
        Public Sub ShowHelp(ByVal Owner As Control, ByVal Topic As String)
            MessageBox.Show(Owner, Topic, "Hilfe")
        End Sub
    End Class

End Namespace
