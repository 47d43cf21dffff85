' Stand-in for the help-desk web service and its client (MelleLio.WsHelpDesk.Proxy), which can't
' be had here. It keeps the guarantees, seeded from HelpDeskService.xml in this folder, and the
' amendments saved through it for as long as the host process runs, and answers every call of the
' BG amendment page and its guarantee list from them, with the columns that they read.
Namespace MelleLio.WsHelpDesk.Proxy
    Public Class RequestClient
        Private Shared ReadOnly Store As DataSet = LoadStore()

        Private Shared Function LoadStore() As DataSet
            Dim data As New DataSet
            Using stream As IO.Stream = GetType(RequestClient).Assembly.GetManifestResourceStream("HelpDeskService.xml")
                data.ReadXml(stream)
            End Using
            Return data
        End Function

        ''' <summary>The guarantees of one status in the organisation element.</summary>
        Public Function Load_BGGrid(ByVal BGStatus As String, ByVal OrgElementId As Integer) As DataSet
            Return Guarantees(Function(g) g("BGStatus").Equals(BGStatus) AndAlso g("OrgElementId").Equals(OrgElementId))
        End Function

        ''' <summary>The guarantee picked from the guarantee list, or no row.</summary>
        Public Function Load_BGByGrid(ByVal BGApplicationId As Integer, ByVal OrgElementId As Integer) As DataSet
            Dim picked As DataRow = Guarantee(BGApplicationId, OrgElementId)
            Return Guarantees(Function(g) g Is picked)
        End Function

        ''' <summary>The amendments of the help-desk account's guarantees in the organisation element.</summary>
        Public Function Search_BGAmendment(ByVal AccountId As Integer, ByVal OrgElementId As Integer) As DataSet
            Return Amendments(Function(a, g) g("AccountId").Equals(AccountId) AndAlso g("OrgElementId").Equals(OrgElementId))
        End Function

        ''' <summary>One amendment with the columns of its guarantee, or no row.</summary>
        Public Function Load_BGAmendmentDetails(ByVal BGAmendmentId As Integer, ByVal OrgElementId As Integer) As DataSet
            Return Amendments(Function(a, g) a("BGAmendmentId").Equals(BGAmendmentId) AndAlso g("OrgElementId").Equals(OrgElementId))
        End Function

        ''' <summary>
        ''' Stores a new amendment of the guarantee (BGAmendmentId 0) or changes an existing one.
        ''' Returns 1 and stores nothing when neither an increase nor a decrease is given, 0 for a
        ''' new amendment and 2 for a changed one.
        ''' </summary>
        Public Function Save_BGAmendment(ByVal BGAmendmentId As Integer, ByVal BGApplicationId As Integer, ByVal NewApplicantName As String, ByVal NewApplicantAddress As String, ByVal NewBeneficiary As String, ByVal OriginalBGAmount As String, ByVal IncreaseBGAmount As String, ByVal DecreaseBGAmount As String, ByVal NewBGAmount As String, ByVal AmendmentCharges As String, ByVal NewBGExpiryDate As String, ByVal UserId As Integer, ByVal OrgElementId As Integer) As Integer
            If Amount(IncreaseBGAmount) = 0 AndAlso Amount(DecreaseBGAmount) = 0 Then Return 1
            SyncLock Store
                Dim amendmentTable As DataTable = Store.Tables("Amendment")
                Dim row As DataRow
                If BGAmendmentId = 0 Then
                    If Guarantee(BGApplicationId, OrgElementId) Is Nothing Then Throw New ArgumentException("Guarantee " & BGApplicationId & " does not exist.")
                    row = amendmentTable.NewRow()
                    row("BGApplicationId") = BGApplicationId
                Else
                    row = Find(amendmentTable, Function(a) a("BGAmendmentId").Equals(BGAmendmentId))
                    If row Is Nothing Then Throw New ArgumentException("Amendment " & BGAmendmentId & " does not exist.")
                End If
                row("NewApplicantName") = NewApplicantName
                row("NewApplicantAddress") = NewApplicantAddress
                row("NewBeneficiary") = NewBeneficiary
                row("OriginalBGAmount") = Amount(OriginalBGAmount)
                row("IncreaseBGAmount") = Amount(IncreaseBGAmount)
                row("DecreaseBGAmount") = Amount(DecreaseBGAmount)
                row("NewBGAmount") = Amount(NewBGAmount)
                row("AmendmentCharges") = Amount(AmendmentCharges)
                row("NewBGExpiryDate") = DateTime.ParseExact(NewBGExpiryDate, "dd/MM/yyyy", Globalization.CultureInfo.InvariantCulture)
                If BGAmendmentId <> 0 Then Return 2
                amendmentTable.Rows.Add(row)
                Return 0
            End SyncLock
        End Function

        ''' <summary>Removes the amendment of the guarantee.</summary>
        Public Sub DeleteBGAmendment(ByVal BGAmendmentId As Integer, ByVal BGApplicationId As Integer, ByVal OrgElementId As Integer)
            SyncLock Store
                Dim row As DataRow = Find(Store.Tables("Amendment"), Function(a) a("BGAmendmentId").Equals(BGAmendmentId) AndAlso a("BGApplicationId").Equals(BGApplicationId))
                If row IsNot Nothing AndAlso Guarantee(BGApplicationId, OrgElementId) IsNot Nothing Then Store.Tables("Amendment").Rows.Remove(row)
            End SyncLock
        End Sub

        Private Shared Function Amount(ByVal text As String) As Decimal
            Return If(String.IsNullOrEmpty(text), 0D, Convert.ToDecimal(text))
        End Function

        Private Shared Function Find(ByVal table As DataTable, ByVal match As Func(Of DataRow, Boolean)) As DataRow
            Return table.Rows.Cast(Of DataRow)().FirstOrDefault(match)
        End Function

        Private Shared Function Guarantee(ByVal BGApplicationId As Integer, ByVal OrgElementId As Integer) As DataRow
            Return Find(Store.Tables("Guarantee"), Function(g) g("BGApplicationId").Equals(BGApplicationId) AndAlso g("OrgElementId").Equals(OrgElementId))
        End Function

        Private Shared Function Guarantees(ByVal match As Func(Of DataRow, Boolean)) As DataSet
            SyncLock Store
                Dim result As DataTable = Store.Tables("Guarantee").Clone()
                For Each g As DataRow In Store.Tables("Guarantee").Rows
                    If match(g) Then result.ImportRow(g)
                Next
                Return AsDataSet(result)
            End SyncLock
        End Function

        ''' <summary>The amendments that match, each with the columns of its guarantee.</summary>
        Private Shared Function Amendments(ByVal match As Func(Of DataRow, DataRow, Boolean)) As DataSet
            SyncLock Store
                Dim guaranteeTable As DataTable = Store.Tables("Guarantee")
                Dim amendmentTable As DataTable = Store.Tables("Amendment")
                Dim result As DataTable = guaranteeTable.Clone()
                For Each column As DataColumn In amendmentTable.Columns
                    If Not result.Columns.Contains(column.ColumnName) Then result.Columns.Add(column.ColumnName, column.DataType)
                Next
                For Each a As DataRow In amendmentTable.Rows
                    Dim g As DataRow = Find(guaranteeTable, Function(row) row("BGApplicationId").Equals(a("BGApplicationId")))
                    If Not match(a, g) Then Continue For
                    Dim joined As DataRow = result.NewRow()
                    For Each column As DataColumn In result.Columns
                        joined(column) = If(amendmentTable.Columns.Contains(column.ColumnName), a(column.ColumnName), g(column.ColumnName))
                    Next
                    result.Rows.Add(joined)
                Next
                Return AsDataSet(result)
            End SyncLock
        End Function

        Private Shared Function AsDataSet(ByVal table As DataTable) As DataSet
            Dim data As New DataSet
            data.Tables.Add(table)
            Return data
        End Function
    End Class
End Namespace
