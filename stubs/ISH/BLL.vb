' Stand-in for the host's business library (ISH.BLL) and its small services (ISH.LogHandler,
' ISH.PropertyService), working on the data source stand-in.
Imports System.Globalization
Imports ISH.XMLStructure

Namespace ISH

    Public Class LogHandler
        ''' <summary>Shows the error to the user.</summary>
        Public Shared Sub ShowError(ByVal Source As Type, ByVal Text As String, ByVal ex As Exception)
            MessageBox.Show(Text, "Fehler - " & Source.Name, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Sub
    End Class

    ''' <summary>The host's settings store; the start sets the values that the user gives it.</summary>
    Public Class PropertyService
        Public Shared ReadOnly Values As New Dictionary(Of String, Object)

        Public Shared Function [Get](Of T)(ByVal Key As String, ByVal DefaultValue As T) As T
            Dim v As Object = Nothing
            If Values.TryGetValue(Key, v) Then Return CType(v, T)
            Return DefaultValue
        End Function
    End Class

End Namespace

Namespace ISH.BLL

    Public Class FMCommon
        Public Enum GewerkID
            LigMan = 1
            Inventar = 60
        End Enum

        ''' <summary>Puts a first row with the value -1 and the given text.</summary>
        Public Shared Sub InsertLeerzeileToDatatable(ByVal dt As DataTable, ByVal ValueColumn As String, ByVal TextColumn As String, ByVal Text As String)
            Dim dr As DataRow = dt.NewRow
            dr(ValueColumn) = -1
            dr(TextColumn) = Text
            dt.Rows.InsertAt(dr, 0)
        End Sub

        ''' <summary>The largest value of the expression in the table, 0 on an empty table.</summary>
        Public Shared Function GetMaxAutoIDFromTable(ByVal ds As ISHDataSource, ByVal Table As String, ByVal Expression As String) As Object
            Return If(ds.GetValue("SELECT MAX(" & Expression & ") FROM " & Table), 0)
        End Function

        ''' <summary>A yyyyMMdd text (or a date) as a date text of the current culture; "" for none.</summary>
        Public Shared Function FromX8Date(ByVal Value As Object) As String
            If TypeOf Value Is Date Then Return CDate(Value).ToShortDateString
            Dim d As Date
            If Date.TryParseExact(Convert.ToString(Value), "yyyyMMdd", CultureInfo.InvariantCulture, DateTimeStyles.None, d) Then Return d.ToShortDateString
            Return ""
        End Function

        Public Shared Function ToX8Date(ByVal Value As Date) As String
            Return Value.ToString("yyyyMMdd", CultureInfo.InvariantCulture)
        End Function
    End Class

    ''' <summary>The categories and words under which the host files documents (tables T_DOC_*).</summary>
    Public Class FMDocuments
        Public Shared Sub CreateCategory(ByVal ds As ISHDataSource, ByVal ID As String, ByVal Name As String, ByVal Description As String, ByVal Folder As String)
            ds.ExcecuteNonQuery("INSERT INTO T_DOC_CATEGORY (ID, NAME, DESCRIPTION, FOLDER) SELECT @id, @name, @desc, @folder WHERE NOT EXISTS (SELECT 1 FROM T_DOC_CATEGORY WHERE ID = @id)",
                                ds.GetNewParameter("@id", ID), ds.GetNewParameter("@name", Name), ds.GetNewParameter("@desc", Description), ds.GetNewParameter("@folder", Folder))
        End Sub

        Public Shared Sub CreateWord(ByVal ds As ISHDataSource, ByVal CategoryID As Integer, ByVal WordID As Integer, ByVal Name As String)
            ds.ExcecuteNonQuery("INSERT INTO T_DOC_WORD (CAT_ID, WID, NAME) SELECT @cat, @wid, @name WHERE NOT EXISTS (SELECT 1 FROM T_DOC_WORD WHERE CAT_ID = @cat AND WID = @wid)",
                                ds.GetNewParameter("@cat", CategoryID), ds.GetNewParameter("@wid", WordID), ds.GetNewParameter("@name", Name))
        End Sub
    End Class

    Public Class FMInventar
        ''' <summary>The inventory rows as the table "Inventar" of a DataSet named after the type table OT_INVENTAR.</summary>
        Public Shared Function GetInventarUniverse(ByVal ds As ISHDataSource) As DataSet
            Dim dt As DataTable = ds.RunQuery("SELECT * FROM T_UM_INVENTAR_SAP ORDER BY Anlagennummer")
            dt.TableName = "Inventar"
            Dim set1 As New DataSet("OT_INVENTAR")
            set1.Tables.Add(dt)
            Return set1
        End Function
    End Class

    ''' <summary>Plain stand-in for the host's help provider; help is shown by PlugInManager.ShowHelp.</summary>
    Public Class ISHHelpProvider
        Inherits HelpProvider
        Public Sub InitializeHelpNamespaceFromType(ByVal PlugInType As Type)
        End Sub
    End Class

    ''' <summary>Collects column values and inserts them as one row of the table, with parameters.</summary>
    Public Class InsertUpateManager
        Private ReadOnly m_ds As ISHDataSource, m_Table As String
        Private ReadOnly m_Values As New List(Of KeyValuePair(Of String, Object))

        Public Sub New(ByVal ds As ISHDataSource, ByVal Table As String)
            m_ds = ds
            m_Table = Table
        End Sub

        Public Sub AddDataParameter(ByVal Column As String, ByVal Value As Object)
            m_Values.Add(New KeyValuePair(Of String, Object)(Column, Value))
        End Sub

        Public Sub PerformInsert()
            Dim cols = m_Values.Select(Function(v) "[" & v.Key & "]")
            Dim params = m_Values.Select(Function(v, i) m_ds.GetNewParameter("@p" & i, v.Value)).ToArray
            m_ds.ExcecuteNonQuery("INSERT INTO " & m_Table & " (" & String.Join(", ", cols) & ") VALUES (" & String.Join(", ", params.Select(Function(p) p.ParameterName)) & ")", params)
        End Sub
    End Class

End Namespace
