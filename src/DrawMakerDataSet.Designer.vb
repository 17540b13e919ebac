' 型別化資料集 DrawMakerDataSet 與其 TableAdapter：讀寫 App.exe 旁的 SQLite 資料庫 DrawMaker.db
' (取代 Access 的 DrawMaker.mdb；結構與資料見 DrawMaker.sql)。連線字串取自 My.Settings.DrawMakerConnectionString，
' 資料提供者依 app.config 中該連線字串的 providerName (Mono.Data.Sqlite) 由 DbProviderFactories 取得。
Imports System.ComponentModel
Imports System.Configuration
Imports System.Data.Common

Namespace DrawMarker

    Partial Public Class DrawMakerDataSet
        Inherits DataSet

        Public Sub New()
            DataSetName = "DrawMakerDataSet"
            Tables.Add(New 印刷機DataTable)
            Tables.Add(New 印工DataTable)
        End Sub

        Public ReadOnly Property 印刷機() As 印刷機DataTable
            Get
                Return CType(Tables("印刷機"), 印刷機DataTable)
            End Get
        End Property

        Public ReadOnly Property 印工() As 印工DataTable
            Get
                Return CType(Tables("印工"), 印工DataTable)
            End Get
        End Property

        '印刷機台：尺寸以 單位 (寸、吋 或 公分) 計，寬為長邊，長為進紙方向
        Public Class 印刷機DataTable
            Inherits DataTable
            Public Sub New()
                MyBase.New("印刷機")
                Columns.Add("機器名稱", GetType(String))
                Columns.Add("單位", GetType(String))
                For Each 欄 As String In New String() {"最大寬", "最大長", "最小寬", "最小長", "咬口尺寸"}
                    Columns.Add(欄, GetType(Double))
                Next
                PrimaryKey = New DataColumn() {Columns("機器名稱")}
            End Sub
        End Class

        '印工：印數在 起印數 到 止印數 (含) 之間時的每千張單價
        Public Class 印工DataTable
            Inherits DataTable
            Public Sub New()
                MyBase.New("印工")
                Columns.Add("ID", GetType(Long))
                Columns.Add("起印數", GetType(Double))
                Columns.Add("止印數", GetType(Double))
                Columns.Add("每千單價", GetType(Decimal))
                PrimaryKey = New DataColumn() {Columns("ID")}
            End Sub
        End Class
    End Class

End Namespace

Namespace DrawMarker.DrawMakerDataSetTableAdapters

    Public Class 印刷機TableAdapter
        Inherits Component

        Public Property ClearBeforeFill() As Boolean = True

        Public Function Fill(ByVal dataTable As DrawMakerDataSet.印刷機DataTable) As Integer
            Return 資料庫.填入(dataTable, ClearBeforeFill)
        End Function

        '將新增、修改、刪除的機台寫回資料庫 (命令由 CommandBuilder 依主鍵 機器名稱 產生，皆以參數傳值)
        Public Function Update(ByVal dataTable As DrawMakerDataSet.印刷機DataTable) As Integer
            Using a As DbDataAdapter = 資料庫.配接器(dataTable), b As DbCommandBuilder = 資料庫.Factory.CreateCommandBuilder()
                b.DataAdapter = a
                Return a.Update(dataTable)
            End Using
        End Function
    End Class

    Public Class 印工TableAdapter
        Inherits Component

        Public Property ClearBeforeFill() As Boolean = True

        Public Function Fill(ByVal dataTable As DrawMakerDataSet.印工DataTable) As Integer
            Return 資料庫.填入(dataTable, ClearBeforeFill)
        End Function

        '印數所在級距的每千張單價；沒有相符的級距時傳回 Nothing
        Public Function GetPrintNumberDoll(ByVal a As Decimal, ByVal b As Decimal) As Decimal?
            Dim cmd As DbCommand = 資料庫.命令("SELECT 每千單價 FROM 印工 WHERE 起印數 <= @p0 AND 止印數 >= @p1", CDbl(a), CDbl(b))
            Using cn As DbConnection = cmd.Connection
                cn.Open()
                Dim v As Object = cmd.ExecuteScalar()
                If v Is Nothing OrElse IsDBNull(v) Then Return Nothing
                Return CDec(v)
            End Using
        End Function
    End Class

    Friend Module 資料庫
        Public Function Factory() As DbProviderFactory
            Return DbProviderFactories.GetFactory(ConfigurationManager.ConnectionStrings("My.MySettings.DrawMakerConnectionString").ProviderName)
        End Function

        Public Function 命令(ByVal sql As String, ByVal ParamArray 值() As Object) As DbCommand
            Dim f As DbProviderFactory = Factory()
            Dim cmd As DbCommand = f.CreateCommand()
            cmd.Connection = f.CreateConnection()
            cmd.Connection.ConnectionString = My.Settings.DrawMakerConnectionString
            cmd.CommandText = sql
            For i As Integer = 0 To 值.Length - 1
                Dim p As DbParameter = cmd.CreateParameter()
                p.ParameterName = "@p" & i
                p.Value = 值(i)
                cmd.Parameters.Add(p)
            Next
            Return cmd
        End Function

        Public Function 配接器(ByVal table As DataTable) As DbDataAdapter
            Dim a As DbDataAdapter = Factory().CreateDataAdapter()
            a.SelectCommand = 命令("SELECT * FROM " & table.TableName)
            Return a
        End Function

        Public Function 填入(ByVal table As DataTable, ByVal clear As Boolean) As Integer
            If clear Then table.Clear()
            Using a As DbDataAdapter = 配接器(table)
                Return a.Fill(table)
            End Using
        End Function
    End Module

End Namespace
