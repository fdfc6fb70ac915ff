' Holds one care manager's number, name and commitment office number. Identity is the number
' alone: Equals and GetHashCode both use only careManagerNo, so two objects that differ in name or
' office compare equal. CareManagerList stores these objects keyed by number plus office, and
' Office.Clone copies them through Clone.
Imports System.Text

Namespace Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice.TO

    ''' <summary>
    ''' ケアマネージャ情報
    ''' </summary>
    Public Class CareManager
        Implements ICloneable
        ''' <summary>ケアマネージャ番号</summary>
        Private careManagerNo As String = String.Empty
        ''' <summary>ケアマネージャ氏名</summary>
        Private careManagerName As String = String.Empty
        ''' <summary>委託先事業所番号</summary>
        Private commitmentOfficeNo As String = String.Empty

        ''' <summary>
        ''' The number is fixed here and has no setter. It must not be Nothing, because Equals and
        ''' GetHashCode call methods on it.
        ''' </summary>
        Public Sub New(ByVal careManagerNo As String)
            Me.careManagerNo = careManagerNo
        End Sub

        ''' <summary>ケアマネージャ番号を返す</summary>
        ''' <returns>ケアマネージャ番号</returns>
        Public Function GetCareManagerNo() As String
            Return careManagerNo
        End Function

        ''' <summary>ケアマネージャ氏名を返す</summary>
        ''' <returns>ケアマネージャ氏名</returns>
        Public Function GetCareManagerName() As String
            Return careManagerName
        End Function

        ''' <summary>委託先事業所番号を返す</summary>
        ''' <returns>委託先事業所番号</returns>
        Public Function GetCommitmentOfficeNo() As String
            Return commitmentOfficeNo
        End Function

        ''' <summary>ケアマネージャ氏名を設定する</summary>
        ''' <param name="careManagerName">ケアマネージャ氏名</param>
        Public Sub SetCareManagerName(ByVal careManagerName As String)
            Me.careManagerName = careManagerName
        End Sub

        ''' <summary>委託先事業所を設定する</summary>
        ''' <param name="officeNo">事業所番号</param>
        Public Sub SetCommitmentOfficeNo(ByVal officeNo As String)
            Me.commitmentOfficeNo = officeNo
        End Sub

        ''' <summary>等値比較を行う</summary>
        ''' <param name="obj">比較するオブジェクト</param>
        ''' <returns>True:一致する、False:一致しない</returns>
        Public Overrides Function Equals(ByVal obj As Object) As Boolean
            If Not TypeOf obj Is CareManager Then
                Return False
            End If

            Dim src As CareManager = CType(obj, CareManager)

            ' Only the number is compared, which matches GetHashCode, so equal objects hash alike
            ' in hashed collections.
            If Me.careManagerNo.Equals(src.careManagerNo) Then
                Return True
            Else
                Return False
            End If
        End Function

        ''' <summary>ハッシュ値を返す</summary>
        ''' <returns>ハッシュ値</returns>
        Public Overrides Function GetHashCode() As Integer
            Dim hashCode As Integer = careManagerNo.GetHashCode()
            Return hashCode
        End Function

        ''' <summary>状態をStringで返す</summary>
        ''' <returns>状態を表すString</returns>
        Public Overloads Function ToString() As String
            ' This method is declared Overloads, not Overrides, so it is chosen only when the call
            ' goes through a CareManager-typed reference, as in Office.ToString. A call through an
            ' Object-typed reference gets the base ToString.
            Dim sb As StringBuilder = New StringBuilder
            sb.Append("ケアマネージャ番号：" & careManagerNo & vbCrLf)
            sb.Append("ケアマネージャ氏名：" & careManagerName & vbCrLf)
            sb.Append("委託先事業所番号　：" & commitmentOfficeNo & vbCrLf)

            Return sb.ToString
        End Function

        ''' <summary>クローンを作成する</summary>
        Public Function Clone() As Object Implements ICloneable.Clone
            ' A shallow copy is enough here because every field is an immutable String, so calling
            ' the setters on the clone leaves the original unchanged.
            Return Me.MemberwiseClone
        End Function
    End Class
End Namespace
