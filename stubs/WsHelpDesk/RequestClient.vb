' Stand-in for the client of the bank's help-desk web service, which is not to be had. It does the
' service's work on one DataSet, read on first use from the seed XML file that the appSetting
' "HelpDeskData" of web.config names (relative to the web application's root), shared by all
' requests and kept in memory for the life of the web application; nothing is written back.
Imports System.Configuration
Imports System.IO
Imports System.Web

Namespace MelleLio.WsHelpDesk.Proxy

    Public Class RequestClient

        Private Shared ReadOnly Lock As New Object()
        Private Shared Data As DataSet

        ''' <summary>The application status that awaits the bank's message.</summary>
        Private Const AwaitingBank As String = "3"
        ''' <summary>The status an application moves to once the bank has answered it.</summary>
        Private Const Answered As String = "4"

        Public Function Load_LcDetails(ByVal id As String, ByVal orgElementId As Integer) As DataSet
            Return Details("LC", "LCApplicationId", id, orgElementId)
        End Function

        Public Function Load_SGDetails(ByVal id As String, ByVal orgElementId As Integer) As DataSet
            Return Details("SG", "SGApplicationId", id, orgElementId)
        End Function

        Public Function Load_BGDetails(ByVal id As String, ByVal orgElementId As Integer) As DataSet
            Return Details("BG", "BGApplicationId", id, orgElementId)
        End Function

        Public Function Get_LcGridCount(ByVal orgElementId As Integer) As DataSet
            Return Find("LC", "LcStatus", AwaitingBank, orgElementId)
        End Function

        Public Function GetSgMessage_GridCount(ByVal orgElementId As Integer) As DataSet
            Return Find("SG", "SgStatus", AwaitingBank, orgElementId)
        End Function

        Public Function GetMessage_BgGridCount(ByVal orgElementId As Integer) As DataSet
            Return Find("BG", "BGStatus", AwaitingBank, orgElementId)
        End Function

        Public Function saveLCBankMessage(ByVal id As String, ByVal isAccepted As Boolean, ByVal remarks As String, ByVal userId As Integer, ByVal systemId As String, ByVal orgElementId As Integer) As Integer
            Return Answer("LC", "LCApplicationId", "LcStatus", id, isAccepted, remarks, userId, systemId, orgElementId)
        End Function

        Public Function SaveSGBankMessage(ByVal id As String, ByVal isAccepted As Boolean, ByVal remarks As String, ByVal userId As Integer, ByVal systemId As String, ByVal orgElementId As Integer) As Integer
            Return Answer("SG", "SGApplicationId", "SgStatus", id, isAccepted, remarks, userId, systemId, orgElementId)
        End Function

        Public Function SaveBGBankMessage(ByVal id As String, ByVal isAccepted As Boolean, ByVal remarks As String, ByVal userId As Integer, ByVal systemId As String, ByVal orgElementId As Integer) As Integer
            Return Answer("BG", "BGApplicationId", "BGStatus", id, isAccepted, remarks, userId, systemId, orgElementId)
        End Function

        ''' <summary>The org's application with that id, or Nothing where the org has none.</summary>
        Private Function Details(ByVal table As String, ByVal idColumn As String, ByVal id As String, ByVal orgElementId As Integer) As DataSet
            Dim result As DataSet = Find(table, idColumn, id, orgElementId)
            If result.Tables(0).Rows.Count = 0 Then Return Nothing
            Return result
        End Function

        ''' <summary>A DataSet whose one table holds copies of the org's rows whose column has the value.</summary>
        Private Function Find(ByVal table As String, ByVal column As String, ByVal value As String, ByVal orgElementId As Integer) As DataSet
            Dim result As New DataSet()
            SyncLock Lock
                Dim source As DataTable = Tables(table)
                Dim copy As DataTable = source.Clone()
                For Each row As DataRow In source.Rows
                    If row("OrgElementId").ToString() = orgElementId.ToString() AndAlso row(column).ToString() = value Then copy.ImportRow(row)
                Next
                result.Tables.Add(copy)
            End SyncLock
            Return result
        End Function

        ''' <summary>
        ''' Records the bank's answer on the org's application with that id and system id where it
        ''' awaits the bank, and moves it on: 0. Where there is none, nothing is saved: 1.
        ''' </summary>
        Private Function Answer(ByVal table As String, ByVal idColumn As String, ByVal statusColumn As String, ByVal id As String, ByVal isAccepted As Boolean, ByVal remarks As String, ByVal userId As Integer, ByVal systemId As String, ByVal orgElementId As Integer) As Integer
            SyncLock Lock
                For Each row As DataRow In Tables(table).Rows
                    If row("OrgElementId").ToString() = orgElementId.ToString() AndAlso row(idColumn).ToString() = id AndAlso id = systemId AndAlso row(statusColumn).ToString() = AwaitingBank Then
                        row("IsAccepted") = isAccepted
                        row("Remarks") = remarks
                        row("AnsweredBy") = userId
                        row(statusColumn) = Answered
                        Return 0
                    End If
                Next
            End SyncLock
            Return 1
        End Function

        ''' <summary>The seed data, read on first use. Money columns are Decimal and flags Boolean.</summary>
        Private Shared Function Tables() As DataTableCollection
            If Data Is Nothing Then
                Dim seed As New DataSet("HelpDesk")
                For Each name As String In New String() {"LC", "SG", "BG"}
                    With seed.Tables.Add(name).Columns
                        .Add("IsAccepted", GetType(Boolean))
                        .Add("Remarks")
                        .Add("AnsweredBy", GetType(Integer))
                    End With
                Next
                seed.Tables("LC").Columns.Add("Amount", GetType(Decimal))
                seed.Tables("LC").Columns.Add("IsImport", GetType(Boolean))
                seed.Tables("SG").Columns.Add("GoodsAmount", GetType(Decimal))
                For Each name As String In New String() {"LimitSanctioned", "GuranteeAmount", "Commission"}
                    seed.Tables("BG").Columns.Add(name, GetType(Decimal))
                Next
                seed.ReadXml(Path.Combine(HttpRuntime.AppDomainAppPath, ConfigurationManager.AppSettings("HelpDeskData")), XmlReadMode.InferSchema)
                Data = seed
            End If
            Return Data.Tables
        End Function

    End Class
End Namespace
