' Represents one invoice-style record as a basic-info object plus a list of entries. The list is
' either built new for a style number and service month or loaded from the database through the
' invoice DAO. Save and delete each open their own connection and run the DAO's basic, detail and
' summary operations inside one transaction. Unexpected errors are logged and rethrown as
' BusinessException with message EKB001. CSV export joins an identification-number column with one
' row built from the basic-info fields.
Imports System.Text
Imports Business.Benefit.DAO
Imports Business.Benefit.TO
Imports Business.ControlMaster.TO
Imports Business.ControlMaster
Imports Business.Common
Imports Business.Ledger.MUser.TO
Imports Business
Imports Util
Imports Util.Resource

Namespace Business.Benefit
    Public Class StyleInvoiceSeven2
        Implements IStyleInvoiceSeven2


        ''' <summary>
        ''' Source of every CSV field and of the service month. SetInvoiceSevenBasicInfo replaces it
        ''' with a clone of the caller's object.
        ''' </summary>
        Protected basic As InvoiceSevenBasicInfo2
        ''' <summary>
        ''' Filled only by the first constructor, from the style number and service month.
        ''' </summary>
        Protected identification As IdentificationNo
        ''' <summary>
        ''' DeleteStyle deletes each element of this list, casting it to InvoiceSevenBasicInfo2. The
        ''' first constructor stores the new basic record as its only element; the second fills it
        ''' from the DAO.
        ''' </summary>
        Protected detail As Collections.IList = Nothing

        Public Sub New(ByVal serviceYmm As String, ByVal invoiceYmmSeqNo As Integer, ByVal styleNo As String, ByVal user As User)
            Dim mgr As IdentificationNoMaster = IdentificationNoMaster.GetInstance()
            Me.identification = mgr.GetIdentificationNoFromStyleNo(styleNo, serviceYmm)
            detail = New ArrayList
            basic = New InvoiceSevenBasicInfo2(user, serviceYmm)
            basic.SetInvoiceYmmSeqNo(invoiceYmmSeqNo)
            basic.SetStyleNo(styleNo)
            ' Service number "99" makes CreateCSVData write the unitage total and amount claimed
            ' instead of two empty columns.
            basic.SetServiceNo("99")
            detail.Add(basic)
        End Sub

        ''' <summary>
        ''' Loads the stored entries matching the given key; the connection is closed in Finally
        ''' whether or not the lookup succeeds.
        ''' </summary>
        Public Sub New(ByVal pkBasic As InvoiceSevenBasicInfo2)

            Dim conn As IDbConnection = Global.DAO.ConnectionFactory.GetOpenConnection()
            Try
                Dim dao As IInvoiceSevenInfoDAO = BenefitDAOFactory.GetInvoiceSevenInfoDAO()
                Me.detail = dao.FindInvoiceSevenBasicInfo2(conn, pkBasic)
                Me.basic = pkBasic.Clone()
            Catch ex As Global.DAO.DAOException
                Throw ex
            Catch ex As Exception
                Util.Logger.LogUtil.WriteLog(ex, Me)
                Throw New BusinessException(
                 UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage(), ex)
            Finally
                If conn IsNot Nothing Then
                    conn.Close()
                End If
            End Try
        End Sub

        Public Function GetServiceMonth() As String Implements IStyleInvoiceSeven2.GetServiceMonth

            Return basic.GetServiceMonth()
        End Function

        Public Function GetInvoiceSevenBasicInfo() As InvoiceSevenBasicInfo2 Implements IStyleInvoiceSeven2.GetInvoiceSevenBasicInfo

            Return Me.basic.Clone()
        End Function

        ''' <summary>
        ''' Returns the list itself, so changes a caller makes to it also change what DeleteStyle
        ''' removes.
        ''' </summary>
        Public Function GetInvoiceSevenInfoList() As Collections.IList Implements IStyleInvoiceSeven2.GetInvoiceSevenInfoList

            Return Me.detail
        End Function


        Public Sub SetInvoiceSevenBasicInfo(ByVal basic As InvoiceSevenBasicInfo2) Implements IStyleInvoiceSeven2.SetInvoiceSevenBasicInfo

            Me.basic = basic.Clone()
        End Sub


        ''' <summary>
        ''' Writes the record passed in, not the basic or detail fields. If any of the three inserts
        ''' fails, none of them persists.
        ''' </summary>
        Public Sub SaveStyle(ByVal detail As Business.Benefit.TO.InvoiceSevenBasicInfo2) Implements IStyleInvoiceSeven2.SaveStyle

            Dim conn As IDbConnection = Global.DAO.ConnectionFactory.GetOpenConnection()
            Dim trans As IDbTransaction = Nothing

            Try
                trans = conn.BeginTransaction()
                Dim dao As IInvoiceSevenInfoDAO = BenefitDAOFactory.GetInvoiceSevenInfoDAO()

                dao.InsertBasicInfo(trans, detail)
                dao.InsertDetailInfo(trans, detail)
                dao.InsertSummaryInfo(trans, detail)

                ' Commit is reached only after all three inserts have succeeded.
                trans.Commit()

            Catch ex As Global.DAO.DAOException
                trans.Rollback()
                Throw ex
            Catch ex As Exception
                ' trans is Nothing when BeginTransaction itself fails, hence the check before
                ' rolling back.
                If trans IsNot Nothing Then trans.Rollback()
                Util.Logger.LogUtil.WriteLog(ex, Me)
                Throw New BusinessException(
                 UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage(), ex)
            Finally
                If conn IsNot Nothing Then
                    conn.Close()
                End If
            End Try
        End Sub

        ''' <summary>
        ''' Removes every entry in the detail list within one transaction; an empty list commits
        ''' with nothing deleted.
        ''' </summary>
        Public Sub DeleteStyle() Implements IStyleInvoiceSeven2.DeleteStyle

            Dim conn As IDbConnection = Global.DAO.ConnectionFactory.GetOpenConnection()
            Dim trans As IDbTransaction = Nothing

            Try
                trans = conn.BeginTransaction()
                Dim dao As IInvoiceSevenInfoDAO = BenefitDAOFactory.GetInvoiceSevenInfoDAO()

                ' For each entry, the basic, detail and summary rows are deleted in that order.
                For Each detail As InvoiceSevenBasicInfo2 In Me.detail

                    dao.DeleteBasicInfoSeven(trans, detail)
                    dao.DeleteDetailInfoSeven(trans, detail)
                    dao.DeleteSummaryInfoSeven(trans, detail)
                Next

                trans.Commit()

            Catch ex As Global.DAO.DAOException
                trans.Rollback()
                Throw ex
            Catch ex As Exception
                If trans IsNot Nothing Then trans.Rollback()
                Util.Logger.LogUtil.WriteLog(ex, Me)
                Throw New BusinessException(
                    UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage(), ex)
            Finally
                If conn IsNot Nothing Then
                    conn.Close()
                End If
            End Try

        End Sub

        ''' <summary>
        ''' The returned list always holds exactly one string: the identification column followed by
        ''' the data row.
        ''' </summary>
        Public Function GetCSVData() As Collections.IList Implements IStyleInvoiceSeven2.GetCSVData

            Dim rtnList As ArrayList = New ArrayList
            ' Looks the identification number up again from the current basic record's style
            ' number and service month, so it reflects any later SetInvoiceSevenBasicInfo call.
            Dim header As String = CSVUtil.ToCSV(IdentificationNoMaster.GetInstance().GetIdentificationNoFromStyleNo(basic.GetStyleNo(), GetServiceMonth()).GetNo())
            Dim body As String = ""

            body = Me.CreateCSVData()
            rtnList.Add(header & body)

            Return rtnList

        End Function

        Private Function GetCSVHeader() As String
            Dim sb As StringBuilder = New StringBuilder
            sb.Append(CSVUtil.ToCSV(Me.basic.GetOfficeNo()))
            sb.Append(CSVUtil.ToCSV(Me.basic.GetBusinessOfficeType()))
            sb.Append(CSVUtil.ToCSV(Me.basic.GetServiceMonth()))
            ' Substring(2) drops the first two characters, so "AB123" becomes "123"; a value
            ' shorter than two characters throws.
            sb.Append(CSVUtil.ToCSV(Me.basic.GetInsuranceNo().Substring(2)))

            Return sb.ToString()
        End Function

        Private Function CreateCSVData() As String
            Dim sb As StringBuilder = New StringBuilder()

            ' Office, office type, service month and trimmed insurance number come first, then the
            ' fields below in fixed column order.
            sb.Append(Me.GetCSVHeader())

            ' Numeric fields go through ToCSVZero, text fields through ToCSV.
            sb.Append(CSVUtil.ToCSVZero(Me.basic.GetUnitPrice))
            sb.Append(CSVUtil.ToCSV(Me.basic.GetInsuredNo()))
            sb.Append(CSVUtil.ToCSV(Me.basic.GetDefrayerNo()))
            sb.Append(CSVUtil.ToCSV(Me.basic.GetBeneficiaryNo()))
            sb.Append(CSVUtil.ToCSV(Me.basic.GetBirthDay()))
            sb.Append(CSVUtil.ToCSV(Me.basic.GetGenderCode()))
            sb.Append(CSVUtil.ToCSV(Me.basic.GetCareStateCode()))
            sb.Append(CSVUtil.ToCSV(Me.basic.GetUserInsuranceStartYmd()))
            sb.Append(CSVUtil.ToCSV(Me.basic.GetUserInsuranceEndYmd()))
            sb.Append(CSVUtil.ToCSV(Me.basic.GetCreationDate()))
            sb.Append(CSVUtil.ToCSV(Me.basic.GetServiceNo()))
            sb.Append(CSVUtil.ToCSV(Me.basic.GetServiceCode()))
            sb.Append(CSVUtil.ToCSVZero(Me.basic.GetUnitage()))
            sb.Append(CSVUtil.ToCSVZero(Me.basic.GetTimes()))

            sb.Append(CSVUtil.ToCSVZero(Me.basic.GetServiceUnitage))

            ' Only "99" rows carry the unitage total and amount claimed; other rows still emit two
            ' empty columns, so the column count stays the same.
            If (basic.GetServiceNo().Equals("99")) Then
                sb.Append(CSVUtil.ToCSVSpace(Me.basic.GetServiceUnitageTotal()))
                sb.Append(CSVUtil.ToCSVSpace(Me.basic.GetAmountClaimed()))
            Else
                sb.Append(CSVUtil.ToCSV(""))
                sb.Append(CSVUtil.ToCSV(""))
            End If

            sb.Append(CSVUtil.ToCSV(Me.basic.GetChargeCareManagerNumber()))
            ' ToEndCSV closes the row after the last field.
            sb.Append(CSVUtil.ToEndCSV(Me.basic.GetRecapitulation()))
            Return sb.ToString()
        End Function
    End Class
End Namespace
