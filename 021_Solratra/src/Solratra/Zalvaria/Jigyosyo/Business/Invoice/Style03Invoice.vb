Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MUser.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice.TO
Imports Solratra.Zalvaria.Jigyosyo.Util
Imports Solratra.Zalvaria.Jigyosyo.Business
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice.DAO
Imports Solratra.Zalvaria.Jigyosyo.Business.Common.DAO
Imports Solratra.Zalvaria.Jigyosyo.Business.Master
Namespace Solratra.Zalvaria.Jigyosyo.Business.Invoice

    ''' <summary>
    ''' ‚RDŠî–{ƒXƒ^ƒCƒ‹ìŽÒ–ðƒNƒ‰ƒX
    ''' </summary>
    ''' <remarks></remarks>
    Public Class Style02Invoice
        Inherits AbstractStyleInvoice

        ''' <summary>
        ''' ƒRƒ“ƒXƒgƒ‰ƒNƒ^
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub New()
            ' Every style hook in this class is empty. Saving, deleting and calculating the style
            ' type do nothing, and both CSV hooks add no rows. The public-expense check answers
            ' False for every law number, and the weighted amount is always 0. Only the base
            ' class's behaviour applies. The factory's style-number-only lookup uses this
            ' parameterless constructor.
            MyBase.New()
        End Sub

        ''' <summary>
        ''' ƒRƒ“ƒXƒgƒ‰ƒNƒ^
        ''' </summary>
        ''' <param name="serviceYmm">ƒT[ƒrƒXÝ’èN“x</param>
        ''' <param name="invoiceYmmSeqNo">ŽÀÑ“üŒÉ”ÔžË</param>
        ''' <param name="styleNo">ƒXƒ^ƒCƒ‹”Ô†</param>
        ''' <param name="user">ƒ†[ƒU[TO</param>
        ''' <remarks></remarks>
        Public Sub New(ByVal serviceYmm As String, ByVal invoiceYmmSeqNo As Integer, ByVal styleNo As String, ByVal user As User)
            ' The factory builds this class for style numbers 03, 14 and 27. The arguments are
            ' only forwarded. Unlike StyleFacilitiesInvoice, no style-specific member is created
            ' here.
            MyBase.New(serviceYmm, invoiceYmmSeqNo, styleNo, user)
        End Sub

        ''' <summary>
        ''' ŽÀÑî•ñì¬î•ñƒRƒ“ƒXƒgƒ‰ƒNƒ^
        ''' </summary>
        ''' <param name="info">ŽÀÑî•ñì¬î•ñ</param>
        ''' <param name="user">ƒ†[ƒU[TO</param>
        ''' <remarks></remarks>
        Public Sub New(ByVal info As CreationInfo, ByVal user As User)
            ' Reduction info is still produced. CreateReductionInfo hands basicInvoice to the
            ' total info of detailInvoice, with Nothing as the second argument. So detailInvoice
            ' must be set before that call, or it throws NullReferenceException.
            MyBase.New(info, user)
        End Sub

        ''' <summary>
        ''' ŽÀÑî•ñ‚Ì‘ÎÛƒ^ƒCƒv‚ðƒZ[ƒu‚·‚éB
        ''' </summary>
        ''' <param name="tx">ƒgƒ‰ƒ“ƒU‚Ã‰ý</param>
        ''' <remarks></remarks>
        Protected Overrides Sub SaveStyleType(ByVal tx As Data.IDbTransaction)
            'â‚ı‚ı€–Ú‚È‚µ
        End Sub

        ''' <summary>
        ''' ‘ÎÛƒ^ƒCƒvƒf[ƒ^‚ðíœ‚·‚é
        ''' </summary>
        ''' <param name="tx">ƒgƒ‰ƒ“ƒU‚Ã‰ý</param>
        ''' <remarks></remarks>
        Protected Overrides Sub DeleteStyleType(ByVal tx As Data.IDbTransaction)
            'â‚ı‚ı€–Ú‚È‚µ
        End Sub

        ''' <summary>
        ''' ŠY“–ƒXƒ^ƒCƒ‹‚Ì‘ÎÛƒ^ƒCƒv‚̍€–Ú”z•z‚ðŒvŽZ‚·‚éB
        ''' </summary>
        ''' <remarks></remarks>
        Protected Overrides Sub CalcStyleType()
            'â‚ı‚ı€–Ú‚È‚µ
        End Sub

        ''' <summary>
        ''' ˆê˜A‚Ì‘ÎÛƒIƒvƒVƒ‡ƒ“ŒvŽZ€–Ú‚ÌÚ×ƒf[ƒ^‚ðVK‚Åì¬‚µAƒf[ƒ^ƒZƒbƒg‚·‚éB
        ''' </summary>
        ''' <param name="total">¿‹‚ÄƒCƒ“ƒXƒ^ƒ“ƒX</param>
        ''' <remarks></remarks>
        Protected Overrides Sub SetOptionInTotalCollection(ByRef total As TotalCollection)
            'â‚ı‚ı€–Ú‚È‚µ
        End Sub

        ''' <summary>
        ''' ŽÀÑî•ñ‚Ì‘ÎÛ“üŒÉÒî•ñ‚ÌCSV—p‚Ìƒf[ƒ^ƒZƒbƒg
        ''' </summary>
        ''' <param name="list">ŽÀÑî•ñ‚̃f[ƒ^ƒZƒbƒgƒŠƒXƒg</param>
        ''' <param name="no">No.</param>
        ''' <param name="header">—˜—pÒî•ñƒwƒbƒ_[‚Ì“héƒIƒtƒZƒbƒg“÷</param>
        ''' <remarks></remarks>
        Protected Overrides Sub SetTradingVolumeCSVData(ByRef list As Collections.IList, ByVal no As String, ByVal header As String)
            'â‚ı‚ı€–Ú‚È‚µ
        End Sub

        ''' <summary>
        ''' ŽÀÑî•ñ‚Ì‘ÎÛ‹ß¤ŒvŽZì¬”ñÚ×î•ñ‚ÌCSV—p‚Ìƒf[ƒ^ƒZƒbƒg
        ''' </summary>
        ''' <param name="list">ƒf[ƒ^ƒŠƒXƒg</param>
        ''' <param name="no">No.</param>
        ''' <param name="header">—˜—pÒî•ñƒwƒbƒ_[‚Ì“héƒIƒtƒZƒbƒg“÷</param>
        ''' <remarks></remarks>
        Protected Overrides Sub SetImprisonedPersonCSVData(ByRef list As Collections.IList, ByVal no As String, ByVal header As String)
            'â‚ı‚ı€–Ú‚È‚µ
        End Sub

        ''' <summary>
        ''' •¡”–@‚Ìí—Ş‚Å‹¤’Ê“I‚É—p‚¢‚ç‚ê‚éƒŒƒOƒ‹[ƒ`ƒ“‚ÌŽg—p”]•s‚ğŒŸ¸‚·‚é
        ''' </summary>
        ''' <returns>Trueiƒ`ƒFƒbƒNON‚Ì‚Æ‚«Afalseƒ`ƒFƒbƒNOFF‚Ì‚Æ‚«j</returns>
        ''' <remarks></remarks>
        Protected Overrides Function CheckOptionUsePublicExpense(ByVal lawNo As Short) As Boolean
            'â‚ı‚ı€–Ú‚È‚µ
            Return False
        End Function

        ''' <summary>
        ''' •ª—£–@‚Ìd‚İ•t‚¯‹àŠz‚ðŽæ“¾‚·‚é()
        ''' </summary>
        ''' <returns>‚o‚t</returns>
        ''' <remarks></remarks>
        Protected Overrides Function GetPublicExpenseWeightedAmount(ByVal lawNo As Short) As Long
            'â‚ı‚ı€–Ú‚È‚µ
            Return 0
        End Function

        ''' <summary>
        ''' Œ¸“oî•ñ‚ðì¬‚·‚é
        ''' </summary>
        ''' <returns>ŒvŽZ‚µ‚½Œ¸“oî•ñƒŠƒXƒg</returns>
        ''' <remarks></remarks>
        Public Overrides Function CreateReductionInfo() As Collections.IList
            '^Œ³‚©‚ç‚ÌƒGƒ‰[ˆø‚«Œp‚®
            Return detailInvoice.GetTotalInfoInvoice.CreateReduction(basicInvoice, Nothing)
        End Function

        ''' <summary>
        ''' ƒI[ƒvƒ“ƒƒjƒ…[ƒpƒlƒ‹ŠO•¨Œã”[Œ““™—ª”{”‚Œ‚ğŽæ“¾‚·‚éB
        ''' </summary>
        ''' <remarks></remarks>
        Protected Overrides Sub RemoveOption()
            'â‚ı‚ı€–Ú‚È‚µ
        End Sub

        ''' <summary>
        ''' Calculates the option amount claimed.
        ''' </summary>
        ''' <param name="totalData">Total collection</param>
        ''' <remarks></remarks>
        Protected Overrides Sub CalcOptionAmountClaimed(ByRef totalData As TotalCollection)
            'â‚ı‚ı€–Ú‚È‚µ
        End Sub

    End Class

    ''' <summary>
    ''' ŽÀÑî•ñì¬ƒXƒ^ƒCƒ‹‚RƒIƒvƒVƒ‡ƒ“ƒNƒ‰ƒX
    ''' </summary>
    ''' <remarks></remarks>
    Public Class StyleExternalUseInvoice
        Inherits AbstractStyleInvoice

        ''' <summary>
        ''' ƒRƒ“ƒXƒgƒ‰ƒNƒ^
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub New()
            ' The hooks here are as empty as in Style02Invoice, with one difference.
            ' CreateReductionInfo returns Nothing instead of a list, so callers that iterate the
            ' result must check for Nothing first. The factory's style-number-only lookup uses
            ' this constructor.
            MyBase.New()
        End Sub

        ''' <summary>
        ''' ƒRƒ“ƒXƒgƒ‰ƒNƒ^
        ''' </summary>
        ''' <param name="serviceYmm">ƒT[ƒrƒXÝ’èN“x</param>
        ''' <param name="invoiceYmmSeqNo">ŽÀÑ“üŒÉ”ÔžË</param>
        ''' <param name="styleNo">ƒXƒ^ƒCƒ‹”Ô†</param>
        ''' <param name="user">ƒ†[ƒU[TO</param>
        ''' <remarks></remarks>
        Public Sub New(ByVal serviceYmm As String, ByVal invoiceYmmSeqNo As Integer, ByVal styleNo As String, ByVal user As User)
            ' The factory builds this class for style numbers 20 and 21. The arguments are only
            ' forwarded. No resident, consultation or emergency member is created, and the CSV
            ' hooks add no rows for these styles.
            MyBase.New(serviceYmm, invoiceYmmSeqNo, styleNo, user)
        End Sub

        ''' <summary>
        ''' ŽÀÑî•ñì¬î•ñƒRƒ“ƒXƒgƒ‰ƒNƒ^
        ''' </summary>
        ''' <param name="info">ŽÀÑî•ñì¬î•ñ</param>
        ''' <param name="user">ƒ†[ƒU[TO</param>
        ''' <remarks></remarks>
        Public Sub New(ByVal info As CreationInfo, ByVal user As User)
            ' This CreationInfo overload is used by the factory for styles 20 and 21. It forwards
            ' info and user unchanged.
            MyBase.New(info, user)
        End Sub

        ''' <summary>
        ''' ŽÀÑî•ñ‚Ì‘ÎÛƒ^ƒCƒv‚ðƒZ[ƒu‚·‚éB
        ''' </summary>
        ''' <param name="tx">ƒgƒ‰ƒ“ƒU‚Ã‰ý</param>
        ''' <remarks></remarks>
        Protected Overrides Sub SaveStyleType(ByVal tx As Data.IDbTransaction)
            'â‚ı‚ı€–Ú‚È‚µ
        End Sub

        ''' <summary>
        ''' ‘ÎÛƒ^ƒCƒvƒf[ƒ^‚ðíœ‚·‚é
        ''' </summary>
        ''' <param name="tx">ƒgƒ‰ƒ“ƒU‚Ã‰ý</param>
        ''' <remarks></remarks>
        Protected Overrides Sub DeleteStyleType(ByVal tx As Data.IDbTransaction)
            'â‚ı‚ı€–Ú‚È‚µ
        End Sub

        ''' <summary>
        ''' ŠY“–ƒXƒ^ƒCƒ‹‚Ì‘ÎÛƒ^ƒCƒv‚̍€–Ú”z•z‚ðŒvŽZ‚·‚éB
        ''' </summary>
        ''' <remarks></remarks>
        Protected Overrides Sub CalcStyleType()
            'â‚ı‚ı€–Ú‚È‚µ
        End Sub

        ''' <summary>
        ''' ˆê˜A‚Ì‘ÎÛƒIƒvƒVƒ‡ƒ“ŒvŽZ€–Ú‚ÌÚ×ƒf[ƒ^‚ðVK‚Åì¬‚µAƒf[ƒ^ƒZƒbƒg‚·‚éB
        ''' </summary>
        ''' <param name="total">¿‹‚ÄƒCƒ“ƒXƒ^ƒ“ƒX</param>
        ''' <remarks></remarks>
        Protected Overrides Sub SetOptionInTotalCollection(ByRef total As TotalCollection)
            'â‚ı‚ı€–Ú‚È‚µ
        End Sub

        ''' <summary>
        ''' ŽÀÑî•ñ‚Ì‘ÎÛ“üŒÉÒî•ñ‚ÌCSV—p‚Ìƒf[ƒ^ƒZƒbƒg
        ''' </summary>
        ''' <param name="list">ŽÀÑî•ñ‚̃f[ƒ^ƒZƒbƒgƒŠƒXƒg</param>
        ''' <param name="no">No.</param>
        ''' <param name="header">—˜—pÒî•ñƒwƒbƒ_[‚Ì“héƒIƒtƒZƒbƒg“÷</param>
        ''' <remarks></remarks>
        Protected Overrides Sub SetTradingVolumeCSVData(ByRef list As Collections.IList, ByVal no As String, ByVal header As String)
            'â‚ı‚ı€–Ú‚È‚µ
        End Sub

        ''' <summary>
        ''' ŽÀÑî•ñ‚Ì‘ÎÛ‹ß¤ŒvŽZì¬”ñÚ×î•ñ‚ÌCSV—p‚Ìƒf[ƒ^ƒZƒbƒg
        ''' </summary>
        ''' <param name="list">ƒf[ƒ^ƒŠƒXƒg</param>
        ''' <param name="no">No.</param>
        ''' <param name="header">—˜—pÒî•ñƒwƒbƒ_[‚Ì“héƒIƒtƒZƒbƒg“÷</param>
        ''' <remarks></remarks>
        Protected Overrides Sub SetImprisonedPersonCSVData(ByRef list As Collections.IList, ByVal no As String, ByVal header As String)
            'â‚ı‚ı€–Ú‚È‚µ
        End Sub

        ''' <summary>
        ''' •¡”–@‚Ìí—Ş‚Å‹¤’Ê“I‚É—p‚¢‚ç‚ê‚éƒŒƒOƒ‹[ƒ`ƒ“‚ÌŽg—p”]•s‚ğŒŸ¸‚·‚é
        ''' </summary>
        ''' <returns>Trueiƒ`ƒFƒbƒNON‚Ì‚Æ‚«Afalseƒ`ƒFƒbƒNOFF‚Ì‚Æ‚«j</returns>
        ''' <remarks></remarks>
        Protected Overrides Function CheckOptionUsePublicExpense(ByVal lawNo As Short) As Boolean
            'â‚ı‚ı€–Ú‚È‚µ
            Return False
        End Function

        ''' <summary>
        ''' •ª—£–@‚Ìd‚İ•t‚¯‹àŠz‚ðŽæ“¾‚·‚é()
        ''' </summary>
        ''' <returns>‚o‚t</returns>
        ''' <remarks></remarks>
        Protected Overrides Function GetPublicExpenseWeightedAmount(ByVal lawNo As Short) As Long
            'â‚ı‚ı€–Ú‚È‚µ
            Return 0
        End Function

        ''' <summary>
        ''' Œ¸“oî•ñ‚ðì¬‚·‚é
        ''' </summary>
        ''' <returns>ŒvŽZ‚µ‚½Œ¸“oî•ñƒŠƒXƒg</returns>
        ''' <remarks></remarks>
        Public Overrides Function CreateReductionInfo() As Collections.IList
            'â‚ı‚ı€–Ú‚È‚µ
            Return Nothing
        End Function

        ''' <summary>
        ''' ƒI[ƒvƒ“ƒƒjƒ…[ƒpƒlƒ‹ŠO•¨Œã”[Œ““™—ª”{”‚Œ‚ğŽæ“¾‚·‚éB
        ''' </summary>
        ''' <remarks></remarks>
        Protected Overrides Sub RemoveOption()
            'â‚ı‚ı€–Ú‚È‚µ
        End Sub

        ''' <summary>
        ''' Calculates the option amount claimed.
        ''' </summary>
        ''' <param name="totalData">Total collection</param>
        ''' <remarks></remarks>
        Protected Overrides Sub CalcOptionAmountClaimed(ByRef totalData As TotalCollection)
            'â‚ı‚ı€–Ú‚È‚µ
        End Sub

    End Class

End Namespace
