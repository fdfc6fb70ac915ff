' Turns a two-digit style number into the invoice object that handles that style. Styles 03, 14
' and 27 map to Style02Invoice; 04, 15, 05, 16, 06, 17, 22, 23 and 25 to StyleShortTermInvoice;
' 07, 18, 19, 08, 09 and 10 to StyleFacilitiesInvoice; and 20 and 21 to StyleExternalUseInvoice.
' The three overloads use the same mapping and differ only in the data passed to the constructor:
' explicit fields, a CreationInfo, or nothing. Any other value returns Nothing, so callers must
' check for it, and a new style has to be added to all three overloads.
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MUser.TO
Imports Solratra.Zalvaria.Jigyosyo.Util
Imports Solratra.Zalvaria.Jigyosyo.Business

Namespace Solratra.Zalvaria.Jigyosyo.Business.Invoice

    ''' <summary>
    ''' ³¿·Ý¥§¶×Ý½»²½
    ''' </summary>
    ''' <remarks></remarks>
    Public Class StyleInvoiceFactory

        ''' <summary>
        ''' ¶×Ý½ÎÞ¼Øî•ñ¸×½
        ''' </summary>
        ''' <param name="serviceYmm">»Ü°ËÝ’èN“x</param>
        ''' <param name="invoiceYmmSeqNo">À‰ï“üŒÉ”Ô¶İ</param>
        ''' <param name="styleNo">¶×Ý½”Ô†</param> 
        ''' <param name="user">ÕÞ<<¾¼ÞİTO</param> 
        ''' <returns>¶×Ý½ÎÞ¼Øî•ñTO</returns>
        ''' <remarks></remarks>
        Public Shared Function GetBasicInfoInvoice(ByVal serviceYmm As String, ByVal invoiceYmmSeqNo As Integer, ByVal styleNo As String, ByVal user As User) As IStyleInvoice

            ' Matching is exact and ordinal on the string, so "3" or " 03" does not match "03" and
            ' falls through to Nothing.
            Select Case styleNo
                ' The first of three style numbers that build a Style02Invoice, whose
                ' style-specific steps mostly do nothing.
                Case "03"
                    '''@Â°Ûüîƒƒjƒ…[§Ú²à‰ï›°è‰ŠÇ—î•ñ“™Ä‚ª‚P\¬™‚Q”v‡ŠÇ—’i
                    Return New Style02Invoice(serviceYmm, invoiceYmmSeqNo, styleNo, user)
                ' Same class as "03"; the style number passed in is kept by the base class.
                Case "14"
                    '''@Â°Ûüîƒƒjƒ…[§Ú²à‰ï›°è‰ŠÇ—î•ñ“™Ä
                    Return New Style02Invoice(serviceYmm, invoiceYmmSeqNo, styleNo, user)
                ' Third style number mapped to Style02Invoice.
                Case "27"
                    '''@Â°Ûüîƒƒjƒ…[§Ú²à‰ï›°è‰ŠÇ—î•ñ“™Ä‚ª‹@”\Œˆ‘Ö‰»¥Ïİ_‹Æ‘Ô”v‡ŠÇ—’i
                    Return New Style02Invoice(serviceYmm, invoiceYmmSeqNo, styleNo, user)
                ' The first of the nine style numbers that share StyleShortTermInvoice.
                Case "04"
                    '''@Â°Ûüîƒƒjƒ…[¥¿àİ’Z‹@”\—˜—p“üŒÉî•ñ&ÊÙ²Ó°ÄŞî•ñÌ¨ğ°Àİ_‹Æ‘Ô”v‡ŠÇ—’i
                    Return New StyleShortTermInvoice(serviceYmm, invoiceYmmSeqNo, styleNo, user)
                Case "15"
                    '''@Â°Ûüîƒƒjƒ…[¥¿àİ’Z‹@”\—˜—p“üŒÉî•ñ&ÊÙ²Ó°ÄŞî•ñÌ¨ğ°À
                    Return New StyleShortTermInvoice(serviceYmm, invoiceYmmSeqNo, styleNo, user)
                ' Still StyleShortTermInvoice; the style number is the only difference passed on.
                Case "05"
                    '''@Â°Ûüîƒƒjƒ…[–K‘ÀAŒˆA“ü‘Ô—ÕŠ‚Ì‚P‚T˜A‚P‚U˜A
                    Return New StyleShortTermInvoice(serviceYmm, invoiceYmmSeqNo, styleNo, user)
                Case "16"
                    '''@Â°Ûüîƒƒjƒ…[–K‘ÀA’Pˆê¬‹Lb”ªíÄ°Ş¦ŠŠ–K‘À¥A’Êí——˜—p(À‰î)
                    Return New StyleShortTermInvoice(serviceYmm, invoiceYmmSeqNo, styleNo, user)
                Case "06"
                    '''@Â°Ûüîƒƒjƒ…[—a‰Æ§Ú²’Pˆê@‚P¬‹Lb”ªíÄ°Ş¦Š
                    Return New StyleShortTermInvoice(serviceYmm, invoiceYmmSeqNo, styleNo, user)
                Case "17"
                    '''@Â°Ûüîƒƒjƒ…[—a‰Æ§Ú²’Pˆê@B¬‹L
                    Return New StyleShortTermInvoice(serviceYmm, invoiceYmmSeqNo, styleNo, user)
                ' Styles 22, 23 and 25 also use the short-term class.
                Case "22"
                    '''@Â°Ûüîƒƒjƒ…[¼ÃÞ²İÉŠÇ—‘Ìy©ÛE“Íœˆî“äƒnƒCƒŒƒx‚R‚˜©Û
                    Return New StyleShortTermInvoice(serviceYmm, invoiceYmmSeqNo, styleNo, user)
                Case "23"
                    '''@Â°Ûüîƒƒjƒ…[¼ÃÞ²İÉŠÇ—‘Ìy“Íœˆî
                    Return New StyleShortTermInvoice(serviceYmm, invoiceYmmSeqNo, styleNo, user)
                Case "25"
                    '''@Â°Ûüîƒƒjƒ…[£Ó°ÄŞÂŞ¬‹Lí—Ş¶×Ý½”Ô†Q‚T
                    Return New StyleShortTermInvoice(serviceYmm, invoiceYmmSeqNo, styleNo, user)
                ' Styles 07, 18 and 19 build a StyleFacilitiesInvoice without the extra helpers
                ' that its constructor adds for 08, 09 and 10.
                Case "07"
                    '''@Â°Ûüîƒƒjƒ…[ŒaI‘Ö—p»½›ÊŒ±Ù‰^ƒXƒ^ƒCƒ‹‚S
                    Return New StyleFacilitiesInvoice(serviceYmm, invoiceYmmSeqNo, styleNo, user)
                Case "18"
                    '''@Â°Ûüîƒƒjƒ…[ŒaI‘Ö‚÷Šù“üŒÉî•ñ
                    Return New StyleFacilitiesInvoice(serviceYmm, invoiceYmmSeqNo, styleNo, user)
                Case "19"
                    '''@Â°Ûüîƒƒjƒ…[¸¶-3ŒaI‘Ö"
                    Return New StyleFacilitiesInvoice(serviceYmm, invoiceYmmSeqNo, styleNo, user)
                ' From here the facilities constructor also creates the resident detail holder,
                ' and for 09 and 10 the consultation-related helpers as well.
                Case "08"
                    '''@Â°Ûüîƒƒjƒ…[ŠÞË°á¶×Ý½”Ô†‚W˜
                    Return New StyleFacilitiesInvoice(serviceYmm, invoiceYmmSeqNo, styleNo, user)
                Case "09"
                    '''@Â°Ûüîƒƒjƒ…[ŠÞË°á¶×Ý½”Ô†‚X¨^‹}‹’ó‘Ô‰Á”Z‹@”\”ïÌŞİ_‹Æ‘Ô
                    Return New StyleFacilitiesInvoice(serviceYmm, invoiceYmmSeqNo, styleNo, user)
                Case "10"
                    '''@Â°Ûüîƒƒjƒ…[ŠÞË°á¶×Ý½”Ô†P‚O"
                    Return New StyleFacilitiesInvoice(serviceYmm, invoiceYmmSeqNo, styleNo, user)
                ' Styles 20 and 21 build StyleExternalUseInvoice, whose overrides mostly do
                ' nothing and whose reduction info is Nothing.
                Case "20"
                    '''@Â°Ûüîƒƒjƒ…[—˜—p¶×Ý½”Ô†‚OŒ—˜—p‚Å§Ú²à‰ïŸ°è‰óİÎŞ¯Ä‚ª‚P\¬™‚Q”v‡ŠÇ—’i" 
                    Return New StyleExternalUseInvoice(serviceYmm, invoiceYmmSeqNo, styleNo, user)

                    'Â°Ûüîƒƒjƒ…[—˜—p¶×Ý½”Ô†‚PŒ—˜—p‚ÅŸ°è‰óİÎŞ¯ÄÙ–ÊŒ©—§‚Ï“™
                Case "21"
                    '''@—˜—p¶×Ý½#$%'
                    Return New StyleExternalUseInvoice(serviceYmm, invoiceYmmSeqNo, styleNo, user)

                ' Unknown styles, including an empty or Nothing string, produce Nothing rather
                ' than an exception.
                Case Else
                    Return Nothing
            End Select

        End Function


        ''' <summary>
        ''' ¶×Ý½ÎÞ¼Øî•ñ¸×½
        ''' </summary>
        ''' <param name="info">İÆ°îÜ¼°TO</param>
        ''' <param name="user">ÕÞ<<¾¼ÞİTO</param>
        ''' <returns>¶×Ý½ÎÞ¼Øî•ñTO</returns>
        ''' <remarks></remarks>
        Public Shared Function GetBasicInfoInvoice(ByVal info As CreationInfo, ByVal user As User) As IStyleInvoice

            ' The mapping is the same as in the field-based overload, but the style is taken from
            ' the CreationInfo. The facilities constructor on this path creates helpers only when
            ' the base constructor has not already made them.
            Select Case info.GetStyleNo
                ' Style02Invoice for 03, 14 and 27, as in the other overloads.
                Case "03"
                    '''@Â°Ûüîƒƒjƒ…[§Ú²à‰ï›°è‰ŠÇ—î•ñ“™Ä‚ª‚P\¬™‚Q”v‡ŠÇ—’i
                    Return New Style02Invoice(info, user)
                Case "14"
                    '''@Â°Ûüîƒƒjƒ…[§Ú²à‰ï›°è‰ŠÇ—î•ñ“™Ä
                    Return New Style02Invoice(info, user)
                Case "27"
                    '''@Â°Ûüîƒƒjƒ…[§Ú²à‰ï›°è‰ŠÇ—î•ñ“™Ä‚ª‹@”\Œˆ‘Ö‰»¥Ïİ_‹Æ‘Ô”v‡ŠÇ—’i
                    Return New Style02Invoice(info, user)
                ' The short-term styles, built from the CreationInfo.
                Case "04"
                    '''@Â°Ûüîƒƒjƒ…[¥¿àİ’Z‹@”\—˜—p“üŒÉî•ñ&ÊÙ²Ó°ÄŞî•ñÌ¨ğ°Àİ_‹Æ‘Ô”v‡ŠÇ—’i
                    Return New StyleShortTermInvoice(info, user)
                Case "15"
                    '''@Â°Ûüîƒƒjƒ…[¥¿àİ’Z‹@”\—˜—p“üŒÉî•ñ&ÊÙ²Ó°ÄŞî•ñÌ¨ğ°À
                    Return New StyleShortTermInvoice(info, user)
                Case "05"
                    '''@Â°Ûüîƒƒjƒ…[–K‘ÀAŒˆA“ü‘Ô—ÕŠ‚Ì‚P‚T˜A‚P‚U˜A
                    Return New StyleShortTermInvoice(info, user)
                Case "16"
                    '''@Â°Ûüîƒƒjƒ…[–K‘ÀA’Pˆê¬‹Lb”ªíÄ°Ş¦ŠŠ–K‘À¥A’Êí——˜—p(À‰î)
                    Return New StyleShortTermInvoice(info, user)
                Case "06"
                    '''@Â°Ûüîƒƒjƒ…[—a‰Æ§Ú²’Pˆê@‚P¬‹Lb”ªíÄ°Ş¦Š
                    Return New StyleShortTermInvoice(info, user)
                Case "17"
                    '''@Â°Ûüîƒƒjƒ…[—a‰Æ§Ú²’Pˆê@B¬‹L
                    Return New StyleShortTermInvoice(info, user)
                Case "22"
                    '''@Â°Ûüîƒƒjƒ…[¼ÃÞ²İÉŠÇ—‘Ìy©ÛE“Íœˆî“äƒnƒCƒŒƒx‚R‚˜©Û
                    Return New StyleShortTermInvoice(info, user)
                Case "23"
                    '''@Â°Ûüîƒƒjƒ…[¼ÃÞ²İÉŠÇ—‘Ìy“Íœˆî
                    Return New StyleShortTermInvoice(info, user)
                Case "25"
                    '''@Â°Ûüîƒƒjƒ…[£Ó°ÄŞÂŞ¬‹Lí—Ş¶×Ý½”Ô†Q‚T
                    Return New StyleShortTermInvoice(info, user)
                ' The facilities styles; 08, 09 and 10 get extra helpers chosen from the
                ' CreationInfo's service month.
                Case "07"
                    '''@Â°Ûüîƒƒjƒ…[ŒaI‘Ö—p»½›ÊŒ±Ù‰^ƒXƒ^ƒCƒ‹‚S
                    Return New StyleFacilitiesInvoice(info, user)
                Case "18"
                    '''@Â°Ûüîƒƒjƒ…[ŒaI‘Ö‚÷Šù“üŒÉî•ñ
                    Return New StyleFacilitiesInvoice(info, user)
                Case "19"
                    '''@Â°Ûüîƒƒjƒ…[¸¶-3ŒaI‘Ö"
                    Return New StyleFacilitiesInvoice(info, user)
                Case "08"
                    '''@Â°Ûüîƒƒjƒ…[ŠÞË°á¶×Ý½”Ô†‚W˜
                    Return New StyleFacilitiesInvoice(info, user)
                Case "09"
                    '''@Â°Ûüîƒƒjƒ…[ŠÞË°á¶×Ý½”Ô†‚X¨^‹}‹’ó‘Ô‰Á”Z‹@”\”ïÌŞİ_‹Æ‘Ô
                    Return New StyleFacilitiesInvoice(info, user)
                Case "10"
                    '''@Â°Ûüîƒƒjƒ…[ŠÞË°á¶×Ý½”Ô†P‚O"
                    Return New StyleFacilitiesInvoice(info, user)
                ' The external-use styles 20 and 21.
                Case "20"
                    '''@Â°Ûüîƒƒjƒ…[—˜—p¶×Ý½”Ô†‚OŒ—˜—p‚Å§Ú²à‰ïŸ°è‰óİÎŞ¯Ä‚ª‚P\¬™‚Q”v‡ŠÇ—’i" 
                    Return New StyleExternalUseInvoice(info, user)

                    'Â°Ûüîƒƒjƒ…[—˜—p¶×Ý½”Ô†‚PŒ—˜—p‚ÅŸ°è‰óİÎŞ¯ÄÙ–ÊŒ©—§‚Ï“™
                Case "21"
                    '''@—˜—p¶×Ý½#$%'
                    Return New StyleExternalUseInvoice(info, user)

                ' Same fallback as the other overloads: unknown styles give Nothing.
                Case Else
                    Return Nothing
            End Select
        End Function


        ''' <summary>
        ''' ¶×Ý½ÎÞ¼Øî•ñ¸×½iŸ°è‰óİ°ÁŞİ"¸Ü¸"æìŒüÌŞj
        '''@³¿·¨×Ý½ÎÞ¼Øî•ñ½²½¥°¯Ä—p
        ''' </summary>
        ''' <param name="styleNo">¶×Ý½”Ô†</param>
        ''' <returns>¶×Ý½ÎÞ¼Øî•ñTO</returns>
        ''' <remarks></remarks>
        Public Shared Function GetBasicInfoInvoice(ByVal styleNo As String) As IStyleInvoice

            ' Builds each class with its parameterless constructor, so no service month, user or
            ' style number is set. Even for styles 08, 09 and 10, the facilities class gets none
            ' of its style-dependent helpers on this path.
            Select Case styleNo
                ' Returns an empty Style02Invoice for 03, 14 and 27.
                Case "03"
                    '''@Â°Ûüîƒƒjƒ…[§Ú²à‰ï›°è‰ŠÇ—î•ñ“™Ä‚ª‚P\¬™‚Q”v‡ŠÇ—’i
                    Return New Style02Invoice
                Case "14"
                    '''@Â°Ûüîƒƒjƒ…[§Ú²à‰ï›°è‰ŠÇ—î•ñ“™Ä
                    Return New Style02Invoice
                Case "27"
                    '''@Â°Ûüîƒƒjƒ…[§Ú²à‰ï›°è‰ŠÇ—î•ñ“™Ä‚ª‹@”\Œˆ‘Ö‰»¥Ïİ_‹Æ‘Ô”v‡ŠÇ—’i
                    Return New Style02Invoice
                ' Returns an empty StyleShortTermInvoice for the short-term styles.
                Case "04"
                    '''@Â°Ûüîƒƒjƒ…[¥¿àİ’Z‹@”\—˜—p“üŒÉî•ñ&ÊÙ²Ó°ÄŞî•ñÌ¨ğ°Àİ_‹Æ‘Ô”v‡ŠÇ—’i
                    Return New StyleShortTermInvoice
                Case "15"
                    '''@Â°Ûüîƒƒjƒ…¥¿àİ’Z‹@”\—˜—p“üŒÉî•ñ&ÊÙ²Ó°ÄŞî•ñÌ¨ğ°À
                    Return New StyleShortTermInvoice
                Case "05"
                    '''@Â°Ûüîƒƒjƒ…[–K‘ÀAŒˆA“ü‘Ô—ÕŠ‚Ì‚P‚T˜A‚P‚U˜A
                    Return New StyleShortTermInvoice
                Case "16"
                    '''@Â°Ûüîƒƒjƒ…[–K‘ÀA’Pˆê¬‹Lb”ªíÄ°Ş¦ŠŠ–K‘À¥A’Êí——˜—p(À‰î)
                    Return New StyleShortTermInvoice
                Case "06"
                    '''@Â°Ûüîƒƒjƒ…[—a‰Æ§Ú²’Pˆê@‚P¬‹Lb”ªíÄ°Ş¦Š
                    Return New StyleShortTermInvoice
                Case "17"
                    '''@Â°Ûüîƒƒjƒ…[—a‰Æ§Ú²’Pˆê@B¬‹L
                    Return New StyleShortTermInvoice
                Case "22"
                    '''@Â°Ûüîƒƒjƒ…[¼ÃÞ²İÉŠÇ—‘Ìy©ÛE“Íœˆî“äƒnƒCƒŒƒx‚R‚˜©Û
                    Return New StyleShortTermInvoice
                Case "23"
                    '''@Â°Ûüîƒƒjƒ…[¼ÃÞ²İÉŠÇ—‘Ìy“Íœˆî
                    Return New StyleShortTermInvoice
                Case "25"
                    '''@Â°Ûüîƒƒjƒ…[£Ó°ÄŞÂŞ¬‹Lí—Ş¶×Ý½”Ô†Q‚T
                    Return New StyleShortTermInvoice
                ' Returns an empty StyleFacilitiesInvoice; the later facilities styles behave no
                ' differently here.
                Case "07"
                    '''@Â°Ûüîƒƒjƒ…[ŒaI‘Ö—p»½›ÊŒ±Ù‰^ƒXƒ^ƒCƒ‹‚S
                    Return New StyleFacilitiesInvoice
                Case "18"
                    '''@Â°Ûüîƒƒjƒ…[ŒaI‘Ö‚÷Šù“üŒÉî•ñ
                    Return New StyleFacilitiesInvoice
                Case "19"
                    '''@Â°Ûüîƒƒjƒ…[¸¶-3ŒaI‘Ö"
                    Return New StyleFacilitiesInvoice
                Case "08"
                    '''@Â°Ûüîƒƒjƒ…[ŠÞË°á¶×Ý½”Ô†‚W˜
                    Return New StyleFacilitiesInvoice
                Case "09"
                    '''@Â°Ûüîƒƒjƒ…[ŠÞË°á¶×Ý½”Ô†‚X¨^‹}‹’ó‘Ô‰Á”Z‹@”\”ïÌŞİ_‹Æ‘Ô
                    Return New StyleFacilitiesInvoice
                Case "10"
                    '''@Â°Ûüîƒƒjƒ…[ŠÞË°á¶×Ý½”Ô†P‚O"
                    Return New StyleFacilitiesInvoice
                ' Returns an empty StyleExternalUseInvoice for 20 and 21.
                Case "20"
                    '''@Â°Ûüîƒƒjƒ…[—˜—p¶×Ý½”Ô†‚OŒ—˜—p‚Å§Ú²à‰ïŸ°è‰óİÎŞ¯Ä‚ª‚P\¬™‚Q”v‡ŠÇ—’i" 
                    Return New StyleExternalUseInvoice

                    'Â°Ûüîƒƒjƒ…[—˜—p¶×Ý½”Ô†‚PŒ—˜—p‚ÅŸ°è‰óİÎŞ¯ÄÙ–ÊŒ©—§‚Ï“™
                Case "21"
                    '''@—˜—p¶×Ý½#$%'
                    Return New StyleExternalUseInvoice

                ' Unknown styles give Nothing here as well, so this overload cannot be used to
                ' tell a valid style from an invalid one without a null check.
                Case Else
                    Return Nothing
            End Select
        End Function
    End Class
End Namespace
