' Holds the Japanese dialog titles and message texts for the transmission and simple-input
' software, plus two routines that show a message in a MessageBox. Both routines read the first
' letter of a message ID to choose the title, buttons and icon. They prefix the text with the ID
' in square brackets and return the clicked button as a Short. GFnc_MessageFromDLL does the same
' but first shows an invisible topmost form so the box comes up in front. Texts containing {0} or
' {1} are composite-format templates that neither routine fills, so callers format them with
' String.Format before passing sp_msg.
Imports System.Windows.Forms

''' <summary>
''' The module has no access modifier, so it is Friend: its Public constants and functions can be
''' used unqualified anywhere in this project, but not from other assemblies.
''' </summary>
Module MDZ99999


    '------------------------------------------------------------------------------------------------------------------
    ' メッセージ関連
    '------------------------------------------------------------------------------------------------------------------
    Public Const PDZ_MSG_ID As String = "伝送通信ソフト"
    ''' <summary>
    ''' This is the simple-input software's product name; among the texts below, only
    ''' GCNS_MSG_FILE_NOT_FOUND_ERROR_Zalvaria names this product.
    ''' </summary>
    Public Const PDZ_MSG_ID_ZALVARIA As String = "簡易入力ソフト"
    '// 2009 / 03 / 04 Add Start -------------------------------------------
    '// メッセージのタイトルとして記述する項目
    Public Const GCNS_MSG_TITLE_ATTENTION As String = "注意"
    Public Const GCNS_MSG_TITLE_WARNING As String = "警告"
    Public Const GCNS_MSG_TITLE_CONFIRM As String = "確認"
    Public Const GCNS_MSG_TITLE_INFORMATION As String = "情報"
    Public Const GCNS_MSG_TITLE_ERROR As String = "エラー"

    '// 2009 / 03 / 04 Add End

#Region "定数定義(メッセージ関連)"
    ' 終了メッセージ
    Public Const PDZ_MSG_MILTI_ERR As String = "二重に処理が起動されました。" & vbCrLf & "処理を終了します。"

    ''' <summary>
    ''' Multi-line texts are joined with &amp; and vbCrLf; a doubled vbCrLf leaves a blank line
    ''' between the headline and the instruction, a layout many texts below repeat.
    ''' </summary>
    Public Const GCNS_MSG_SERIALNO_STYLE_ERROR As String = "シリアルナンバーに誤りがあります。" & vbCrLf & vbCrLf &
        "介護伝送ソフトインストールCDに同封されている" & vbCrLf &
        "シリアルナンバーを入力してください。"

    Public Const GCNS_MSG_NEW_NOTIFICATION As String = "介護伝送ソフトホームページに最新情報があります。" & vbCrLf & vbCrLf &
        "[ヘルプ]メニューの[介護伝送ソフトホームページ]より" & vbCrLf &
        "確認してください。"

    ''' <summary>
    ''' This text is phrased as a question, so it needs a Q-prefixed ID to get OK and Cancel; under
    ''' any other prefix only OK is offered.
    ''' </summary>
    Public Const GCNS_MSG_NO_USER_DATA As String = "ユーザが１件も登録されていません。" & vbCrLf & vbCrLf &
        "先にユーザを登録しますか？"

    Public Const GCNS_MSG_NO_DENSO_API As String = "伝送請求APIがインストールされていません。" & vbCrLf & vbCrLf &
        "介護伝送ソフトのインストールCDより、" & vbCrLf &
        "伝送請求APIをインストールしてください。"

    Public Const GCNS_MSG_CLOSECANCEL As String = "自動受信中です。" & vbCrLf &
        "しばらく待って、再度終了してください。"

    Public Const GCNS_MSG_REQUIRED_USERID As String = "ユーザＩＤが未入力です。" & vbCrLf & vbCrLf &
        "「電子請求登録結果に関するお知らせ」に記載されている" & vbCrLf &
        "ユーザＩＤを入力してください。"

    ''' <summary>
    ''' The KJ-plus-14 and HD-plus-12 ID shapes are display text only; nothing in this module checks
    ''' an ID against them.
    ''' </summary>
    Public Const GCNS_MSG_USERID_STYLE_ERROR_I As String = "ユーザＩＤが正しく入力されていません。" & vbCrLf & vbCrLf &
        "「電子請求登録結果に関するお知らせ」に記載されている" & vbCrLf &
        "’KJ’で始まる１４桁、または’HD’で始まる１２桁の" & vbCrLf &
        "ユーザＩＤを入力してください。"

    Public Const GCNS_MSG_JIGYOSYO_MIN_ERROR As String =
        "代理請求する事業所が1件も登録されていません。" & vbCrLf & vbCrLf &
        "事業所番号を入力し、[→]ボタンで登録してください。"

    Public Const GCNS_MSG_REQUIRED_JIGYOSYO As String =
        "事業所番号が未入力です。" & vbCrLf & vbCrLf &
        "代理請求する事業所番号を入力してください。"

    ''' <summary>
    ''' The text describes a 10-character office number: the third character is a digit or a letter
    ''' A to Z other than I, O and Q, and the rest are digits. This rule is stated here, not
    ''' enforced.
    ''' </summary>
    Public Const GCNS_MSG_JIGYOSYO_STYLE_ERROR As String =
        "事業所番号が正しく入力されていません。" & vbCrLf & vbCrLf &
        "代理請求する事業所番号を10桁で入力してください。" & vbCrLf & vbCrLf &
        "事業所番号の3桁目：規定英数字（0～9、A～H、J～N、P、R～Z）" & vbCrLf &
        "事業所番号の3桁目以外：半角数字（0～9）"

    ''' <summary>
    ''' {0} is a placeholder, so String.Format(GCNS_MSG_SAMENAME_ERROR, name) yields the name
    ''' followed by は、登録済みです。; passed unformatted, the braces would show literally in the dialog.
    ''' </summary>
    Public Const GCNS_MSG_SAMENAME_ERROR As String =
        "{0}は、登録済みです。"

    ''' <summary>
    ''' This is a confirmation question, so it should be shown with a Q-prefixed ID; otherwise the
    ''' user gets no Cancel button to refuse the registration.
    ''' </summary>
    Public Const GCNS_MSG_SAME_JIGYOSHO_CONFIRM As String =
        "他の代理人ユーザで同じ事業所番号が使用されています。" & vbCrLf & vbCrLf &
        "このまま登録してよろしいですか？" & vbCrLf & vbCrLf &
        "登録した場合は他の代理人ユーザから重複する事業所番号を" & vbCrLf &
        "削除してください。"

    Public Const GCNS_MSG_JIGYOSHO_DELETE_CONFIRM As String =
        "選択した事業所を削除します。よろしいですか？"

    Public Const GCNS_MSG_REQUIRED_PASSWORD As String = "パスワードが未入力です。" & vbCrLf & vbCrLf &
        "「送受信中は確認メッセージの表示を省略する」にチェックを" & vbCrLf &
        "付けた場合、電子請求受付システムにログインするパスワード" & vbCrLf &
        "を入力してください。"

    Public Const GCNS_MSG_USER_FILE_CREATE_ERROR As String = "設定情報の登録に失敗しました。" & vbCrLf & vbCrLf &
        "伝送通信ソフトや開いているフォルダ（エクスプローラ）は" & vbCrLf &
        "一旦全て閉じ、再度設定してください。"

    ''' <summary>
    ''' The text asks to confirm deleting the selected user, whatever the constant's name suggests;
    ''' it also needs a Q-prefixed ID to offer Cancel.
    ''' </summary>
    Public Const GCNS_MSG_JIGYOSHO_DELETE As String = "選択したユーザを削除します。よろしいですか？"

    Public Const GCNS_MSG_JIGYOSYO_DELETE_ERROR As String = "ユーザの削除に失敗しました。" & vbCrLf & vbCrLf &
        "伝送通信ソフトや開いているフォルダ（エクスプローラ）は" & vbCrLf &
        "一旦全て閉じ、再度削除してください。" & vbCrLf &
        "なお、削除したユーザがユーザ設定の現在登録されている" & vbCrLf &
        "ユーザに表示されていない場合は、対処は不要です。"

    ''' <summary>
    ''' {0} sits on its own line between the headline and the instruction and takes the folder that
    ''' contains the comma.
    ''' </summary>
    Public Const GCNS_MSG_FOLDER_ERROR As String = "カンマ（，）付きフォルダのファイルは選択できません。" & vbCrLf &
        "{0}" & vbCrLf & vbCrLf &
        "フォルダ名を変更し、再度ファイル送信してください。"

    Public Const GCNS_MSG_FILENM_ERROR As String = "カンマ（，）付きのファイルは選択できません。" & vbCrLf &
        "{0}" & vbCrLf & vbCrLf &
        "ファイル名を変更し、再度ファイル送信してください。"

    ''' <summary>
    ''' This template takes two arguments, {0} for the file name and {1} for the file type;
    ''' String.Format throws FormatException if only one is supplied.
    ''' </summary>
    Public Const GCNS_MSG_FILE_ERROR As String = "選択されたファイル名の拡張子とファイルの種別が一致しません。" & vbCrLf &
        "もう一度確認してください。" & vbCrLf &
        "ファイル名：{0}" & vbCrLf &
        "ファイルの種別：{1}"

    Public Const GCNS_MSG_NOT_EXIST_ERROR As String = "指定したファイルは存在しません。" & vbCrLf & vbCrLf &
        "正しいCSVファイルを選択して、再度ファイル送信してください。"

    Public Const GCNS_MSG_ZERO_ERROR As String = "０バイトのファイルの為、ファイル送信が行えません。" & vbCrLf & vbCrLf &
        "正しいCSVファイルを選択して、再度ファイル送信してください。"

    Public Const GCNS_MSG_FILE_NAME_ERROR As String = "ファイル名に日本語が含まれています。" & vbCrLf &
        "ファイル名 = {0}" & vbCrLf & vbCrLf &
        "ファイル名には半角英数字を使用してください。"

    ''' <summary>
    ''' The eight-character limit on CSV file names appears in this text only.
    ''' </summary>
    Public Const GCNS_MSG_FILE_NAME_LENGTH_ERROR_i As String = "ファイル名の桁数に誤りがあります。" & vbCrLf &
        "ファイル名 = {0}" & vbCrLf & vbCrLf &
        "CSVファイルは８桁以内のファイル名にしてください。"

    Public Const GCNS_MSG_CSV_CONTROL_ERROR As String = "指定されたCSVファイルのコントロールレコードに" & vbCrLf &
        "誤りがあります。" & vbCrLf &
        "ファイル名 = {0}" & vbCrLf & vbCrLf &
        "正しいCSVファイルを選択して、再度ファイル送信してください。"

    Public Const GCNS_MSG_CSV_DATA_ERROR As String = "指定されたCSVファイルのデータレコードに" & vbCrLf &
        "誤りがあります。" & vbCrLf &
        "ファイル名 = {0}" & vbCrLf & vbCrLf &
        "正しいCSVファイルを選択して、再度ファイル送信してください。"

    Public Const GCNS_MSG_JIGYOSYO_CTLRECD_CHK_ERROR As String =
        "送信する事業所とCSVファイル（{0})の" & vbCrLf &
        "コントロールレコードの事業所番号が一致しません。" & vbCrLf & vbCrLf &
        "送信する事業所のCSVファイルを選択して、" & vbCrLf &
        "再度ファイル送信してください。"

    Public Const GCNS_MSG_CSV_CONTROL_EDIT_ERROR As String = "コントロールレコードの更新に失敗しました。" & vbCrLf &
        "ファイル名 = {0}" & vbCrLf & vbCrLf &
        "ファイルのアクセス権を変更して、" & vbCrLf &
        "再度ファイル送信してください。"

    ''' <summary>
    ''' {0} is the number of files sent, so formatting with 3 gives 3件の送信データを送信しました。
    ''' </summary>
    Public Const GCNS_MSG_SEND_RESULT As String = "{0}件の送信データを送信しました。" & vbCrLf & vbCrLf &
        "送信結果フォルダで送信データの状態を確認してください。"

    ''' <summary>
    ''' {0} is the total and {1} the number actually sent, so 5 and 3 give 5件中、3件送信しました。 The text
    ''' then ends by announcing a list of unsent files.
    ''' </summary>
    Public Const GCNS_MSG_UNSENT_FILES As String = "{0}件中、{1}件送信しました。" & vbCrLf & vbCrLf &
        "以下のファイルが未送信です。"

    Public Const GCNS_MSG_SEND_ERROR As String = "データの送信中にエラーが発生しました。" & vbCrLf &
        "伝送通信ソフトを終了し、再度実施してください。"

    Public Const GCNS_MSG_AGENT_CREATE_ERROR As String = "送信する事業所が選択されていません。" & vbCrLf & vbCrLf &
        "代理人ユーザの中で、送信する事業所番号の" & vbCrLf &
        "フォルダを選択後、送信してください。"

    Public Const GCNS_MSG_FILE_MOVE_REGIST_ERROR As String = "受付点検受信後、ファイルの移動に失敗しました。" & vbCrLf &
        "ファイル名 = {0}" & vbCrLf & vbCrLf &
        "再度受信してください。"

    Public Const GCNS_MSG_FILE_MOVE_RESULT_ERROR As String = "交換情報受信後、ファイルの移動に失敗しました。" & vbCrLf &
        "ファイル名 = {0}" & vbCrLf & vbCrLf &
        "再度受信してください。"

    Public Const GCNS_MSG_FILE_MOVE_CONTACT_ERROR As String = "連絡文書受信後、ファイルの移動に失敗しました。" & vbCrLf &
        "ファイル名 = {0}" & vbCrLf & vbCrLf &
        "再度受信してください。"

    Public Const GCNS_MSG_XML_ERROR As String = "受付点検情報を受信しましたが、エラー情報の保存に失敗しました。" & vbCrLf &
        "ファイル名 = {0}" & vbCrLf & vbCrLf &
        "再度受信してください。"

    Public Const GCNS_MSG_RECIEVE_ERROR As String = "データの受信中にエラーが発生しました。" & vbCrLf &
        "伝送通信ソフトを終了し、再度実施してください。"

    ''' <summary>
    ''' {0} comes last, after a blank line, and takes the unregistered office number or numbers.
    ''' </summary>
    Public Const GCNS_MSG_NO_JIGYOSYO_RECIEVE_ERROR As String = "代理請求する事業所として登録されていない事業所の" & vbCrLf &
        "連絡文書があります。" & vbCrLf & vbCrLf &
        "代理請求する事業所を全て登録後、再度受信してください。" & vbCrLf & vbCrLf &
        "未登録事業所番号：{0}"

    Public Const GCNS_MSG_RECIEVE_COMPLETE As String = "データの受信処理が完了しました。"

#End Region

#Region "定数定義(追加メッセージ関連)"

    ''' <summary>
    ''' These are supplementary hints whose names embed message codes; they have no placeholders and
    ''' each is a single sentence.
    ''' </summary>
    Public Const GCNS_ADDMSG_S1MNM0030E As String =
        "[ツール]→[ユーザ設定]→[設定変更]で、電子請求受付システムにログインする際に使用しているパスワードと同じパスワードを設定してください。"

    Public Const GCNS_ADDMSG_S1MNM4C72E As String =
        "電子請求受付システムでのパスワード変更後は、伝送通信ソフトの[ツール]→[ユーザ設定]→[設定変更]のパスワードも変更してください。"

    Public Const GCNS_ADDMSG_S1MNM4C74W As String =
       "電子請求受付システムでパスワードを変更した場合は、伝送通信ソフトの[ツール]→[ユーザ設定]→[設定変更]のパスワードも変更してください。"

    Public Const GCNS_MSG_FILE_MOVE_ATTACH_ERROR As String = "添付ファイル展開時、ファイルの移動に失敗しました。" & vbCrLf & vbCrLf &
        "伝送通信ソフトを終了し、再度実施してください。"

    Public Const GCNS_MSG_FILE_MOVE_EXIST As String = "同名のファイルが存在します。上書きしますか？"

    Public Const GCNS_MSG_LZHTYPE_ERROR As String = "添付ファイルの形式がＬＺＨではありません。"

    Public Const GCNS_MSG_ZIPTYPE_ERROR As String = "添付ファイルの形式がＺＩＰではありません。"

    Public Const GCNS_MSG_PRINTER_EXIST_ERROR As String = "プリンタ情報が設定されていません。" & vbCrLf & vbCrLf &
        "プリンタ設定後に再度実施してください。"

    Public Const GCNS_MSG_FILE_NOT_FOUND_ERROR As String = "インストール時に設定したファイルが存在しません。" & vbCrLf & vbCrLf &
        "伝送通信ソフトを再インストールしてください。"

    ''' <summary>
    ''' The text matches GCNS_MSG_FILE_NOT_FOUND_ERROR except that it names the simple-input
    ''' software instead of the transmission software.
    ''' </summary>
    Public Const GCNS_MSG_FILE_NOT_FOUND_ERROR_Zalvaria As String = "インストール時に設定したファイルが存在しません。" & vbCrLf & vbCrLf &
        "簡易入力ソフトを再インストールしてください。"

    ''' <summary>
    ''' Code={0} Reason={1} takes the failure code first and the reason second; the backup and
    ''' restore error texts below use the same layout.
    ''' </summary>
    Public Const GCNS_MSG_PRINTER_DLL_ERROR As String = "印刷に失敗しました。" & vbCrLf & vbCrLf &
       "Code={0}  Reason={1}" & vbCrLf & vbCrLf &
       "伝送通信ソフトを終了し、再度実施してください。"

    Public Const GCNS_MSG_TRASHBOX_CLEAN As String = "ゴミ箱を空にします。よろしいですか？"

    Public Const GCNS_MSG_TRASH_DELETE As String = "ゴミ箱から削除します。よろしいですか？"

    ''' <summary>
    ''' This confirmation ends with a question after a blank line, so it needs a Q-prefixed ID for
    ''' the user to be able to cancel the move.
    ''' </summary>
    Public Const GCNS_MSG_RESULT_TRASH_SEND_DATA As String = "ゴミ箱へ移動しようとしているデータは" & vbCrLf &
       "まだ審査処理の対象として確定していないため、" & vbCrLf &
        "ゴミ箱へ移動した場合は[送信結果]フォルダに再表示される" & vbCrLf &
        "可能性があります。" & vbCrLf &
        "なお、送信済みのデータを取り消す場合はゴミ箱へ移動せず" & vbCrLf &
        "送信データ取消をしてください。" & vbCrLf & vbCrLf &
        "ゴミ箱へ移動してもよろしいですか？"

    Public Const GCNS_MSG_RESULT_TRASH_DELETE_DATA As String = "ゴミ箱へ移動しようとしているデータは取消処理中のため、" & vbCrLf &
        "ゴミ箱へ移動した場合は[送信結果]フォルダに再表示される" & vbCrLf &
        "可能性があります。" & vbCrLf & vbCrLf &
        "ゴミ箱へ移動してもよろしいですか？"

    Public Const GCNS_MSG_DELETE_DATA_NOEXIST As String = "取消元の伝送データが存在しないため、" & vbCrLf &
        "このデータを元に戻す事はできません。" & vbCrLf &
        "取消元のデータを先にゴミ箱から戻してください。"

    Public Const GCNS_MSG_DELETE_DATA_EXIST2 As String = "ゴミ箱に取消データが存在します。" & vbCrLf & vbCrLf &
        "まずゴミ箱の取消データを完全に削除し、" & vbCrLf &
        "送信データ取消してください。"

    Public Const GCNS_MSG_RESULT_DELETE_DATA As String = "選択中のデータに対して、送信データ取消します。" & vbCrLf & vbCrLf &
        "よろしいですか？"

    Public Const GCNS_MSG_CANCEL_SEND_RESULT As String = "取消データを送信しました。" & vbCrLf & vbCrLf &
        "送信結果フォルダで取消データの状態を確認してください。"

    ''' <summary>
    ''' This asks before a test send, so show it under a Q-prefixed ID to let the user cancel.
    ''' </summary>
    Public Const RESULT_CONNECT_TEST_DATA As String = "接続確認用のテスト送信を行います。よろしいですか？"

    Public Const GCNS_MSG_PG_LATEST As String = "ご利用のプログラムは最新です。"

    ''' <summary>
    ''' {0} fills the parenthesised line; the closing question expects OK or Cancel, which only a
    ''' Q-prefixed ID provides.
    ''' </summary>
    Public Const GCNS_MSG_PG_DOWNLOAD_INSTALL As String = "更新プログラムがあります。" & vbCrLf & vbCrLf &
        "（{0}）" & vbCrLf & vbCrLf &
        "更新プログラムは必ずインストールしてください。" & vbCrLf & vbCrLf &
        "今すぐ更新プログラムのダウンロードとインストールを実行しますか？"

    ''' <summary>
    ''' This uses the same template and {0} position as the text above, adding a line that warns
    ''' invoices may not be created correctly until the update is installed.
    ''' </summary>
    Public Const GCNS_MSG_PG_DOWNLOAD_INSTALL_Kaigo As String = "更新プログラムがあります。" & vbCrLf & vbCrLf &
        "（{0}）" & vbCrLf & vbCrLf &
        "更新プログラムをインストールするまで、正常に請求書の作成が行えない可能性があります。" & vbCrLf &
        "更新プログラムを必ずインストールしてください。" & vbCrLf & vbCrLf &
        "今すぐ更新プログラムのダウンロードとインストールを実行しますか？"

    Public Const GCNS_MSG_DOWNLOAD_ERROR As String = "最新バージョンのチェックでインターネット通信中にエラーが発生" & vbCrLf &
        "しました。" & vbCrLf & vbCrLf &
        "伝送通信ソフトを一旦終了し、インターネットの接続状況を" & vbCrLf &
        "ご確認いただいた後、再度、伝送通信ソフトを起動してください。"

    Public Const GCNS_MSG_EXE_ERROR As String = "ダウンロードした更新プログラムが見つかりません。" & vbCrLf &
        "ファイル名={0}" & vbCrLf & vbCrLf &
        "[ツール]メニューの[プログラム更新]を実行してください。"

    Public Const GCNS_MSG_MANUAL_LATESTT As String = "ご利用のマニュアルは最新です。"

    Public Const GCNS_MSG_MANUAL_DOWNLOAD_FIN As String = "最新マニュアルをダウンロードしました。"

    ''' <summary>
    ''' {0} appears twice, and String.Format puts the same argument in both places, so a value X
    ''' yields both Xの最新マニュアルがあります and 今開いているXのマニュアル.
    ''' </summary>
    Public Const GCNS_MSG_MANUAL_UPDATE_ERROR As String = "{0}の最新マニュアルがあります。" & vbCrLf & vbCrLf &
        "今開いている{0}のマニュアルを全て閉じて、" & vbCrLf &
        "[ツール]メニューの[マニュアル更新]を実行してください。"

    Public Const GCNS_MSG_MANUAL_EXIST_ERROR As String = "マニュアルPDFファイルが見つかりません。" & vbCrLf & vbCrLf &
        "[ツール]メニューの[マニュアル更新]を実行してください。"

    Public Const GCNS_MSG_MANUAL_OPEN_ERROR As String = "Acrobat Readerがインストールされていません。" & vbCrLf & vbCrLf &
        "介護伝送ソフトのインストールCDより、" & vbCrLf &
        "Acrobat Readerをインストールしてください。"

    Public Const GCNS_MSG_CANNOT_CONNECTION As String = "介護伝送ソフトホームページの更新チェックでインターネット" & vbCrLf &
        "通信中にエラーが発生しました。" & vbCrLf & vbCrLf &
        "インターネットの接続状況をご確認いただいた後、" & vbCrLf &
        "[ヘルプ]メニューの[介護伝送ソフトホームページ]をクリック" & vbCrLf &
        "して、ホームページの更新内容をご確認ください。"

    ''' <summary>
    ''' {0} names the program that could not be started and opens the first line.
    ''' </summary>
    Public Const GCNS_MSG_IE_OPEN_ERROR As String = "{0}が起動できません。" & vbCrLf &
        "介護伝送ソフトヘルプデスクにご連絡ください。"

    ''' <summary>
    ''' The .ini file names are literal text here, not taken from any setting.
    ''' </summary>
    Public Const GCNS_MSG_BROWSERFILE_EXISTS_ERROR As String = "KDS_Browser.iniファイルが見つかりません。" & vbCrLf &
        "介護伝送ソフトヘルプデスクにご連絡ください。"

    Public Const GCNS_MSG_BROWSERCONFIGFILE_EXISTS_ERROR As String = "KDS_BrowserConfig.iniファイルが見つかりません。" &
        vbCrLf & "介護伝送ソフトヘルプデスクにご連絡ください。"

    Public Const GCNS_MSG_SUPPORT_COPY As String = "環境情報をコピーしました。" & vbCrLf & vbCrLf &
        "コピーした情報はメール本文等に貼り付けることができます。"

    ''' <summary>
    ''' {0} is the log file name and {1} the folder it was saved to, each on its own line.
    ''' </summary>
    Public Const GCNS_MSG_SUPPORT_LOG_COPY As String = "ログファイルを採取し以下に保存しました。" & vbCrLf & vbCrLf &
        "ファイル名：{0}" & vbCrLf &
        "保存先　：{1}" & vbCrLf & vbCrLf &
        "お問い合わせの際、メールに添付してご送付ください。"

    Public Const GCNS_MSG_BACKUP_CONFIRM As String = "バックアップを開始します。よろしいですか？"

    Public Const GCNS_MSG_BACKUP_COMPLETE As String = "バックアップが完了しました。"

    ''' <summary>
    ''' This uses the same Code={0} Reason={1} layout as the print error above.
    ''' </summary>
    Public Const GCNS_MSG_BACKUP_ERROR As String = "バックアップに失敗しました。" & vbCrLf &
        "Code={0}  Reason={1}" & vbCrLf & vbCrLf &
        "伝送通信ソフトを終了し、再度実施してください。"

    Public Const GCNS_MSG_BACKUP_DELETE As String = "伝送通信ソフトのバックアップフォルダに保存している" & vbCrLf &
        "古いバックアップデータを削除します。" & vbCrLf & vbCrLf &
        "よろしいですか？"

    Public Const GCNS_MSG_RESTORE_FILE_GET_ERROR As String = "リストアファイル取得中にエラーが発生しました。" & vbCrLf & vbCrLf &
        "伝送通信ソフトを終了し、再度実施してください。"

    Public Const GCNS_MSG_RESTORE_CONFIRM As String = "リストアを開始します。よろしいですか？"

    ''' <summary>
    ''' The text tells the user the software will close; the text itself closes nothing.
    ''' </summary>
    Public Const GCNS_MSG_RESTORE_COMPLETE As String = "リストアが完了しました。" & vbCrLf & vbCrLf &
        "伝送通信ソフトを終了しますので、再度起動してください。"

    ''' <summary>
    ''' Code and Reason are filled as in the backup error, with an extra line asking to close open
    ''' Explorer windows first.
    ''' </summary>
    Public Const GCNS_MSG_RESTORE_ERROR As String = "リストアに失敗しました。" & vbCrLf &
        "Code={0}  Reason={1}" & vbCrLf & vbCrLf &
        "開いているフォルダ（エクスプローラ）は一旦全て閉じて、" & vbCrLf &
        "伝送通信ソフトを終了し、再度実施してください。"

    ''' <summary>
    ''' This group of file and folder failure texts shares one second line asking the user to quit
    ''' and retry; only the headline differs.
    ''' </summary>
    Public Const GCNS_MSG_FILE_EXISTS_ERROR As String = "ファイルが存在しません。" & vbCrLf &
        "伝送通信ソフトを終了し、再度実施してください。"

    Public Const GCNS_MSG_FILE_OPEN_ERROR As String = "ファイルのオープンに失敗しました。" & vbCrLf &
        "伝送通信ソフトを終了し、再度実施してください。"

    Public Const GCNS_MSG_FILE_WRITE_ERROR As String = "ファイルの更新に失敗しました。" & vbCrLf &
        "伝送通信ソフトを終了し、再度実施してください。"

    Public Const GCNS_MSG_DIRECTORY_CREATE_ERROR As String = "フォルダの作成に失敗しました。" & vbCrLf &
        "伝送通信ソフトを終了し、再度実施してください。"

    Public Const GCNS_MSG_FILE_DELETE_ERROR As String = "ファイルの削除に失敗しました。" & vbCrLf &
        "伝送通信ソフトを終了し、再度実施してください。"

    Public Const GCNS_MSG_FILE_UNZIP_ERROR As String = "ファイルの解凍に失敗しました。" & vbCrLf &
        "伝送通信ソフトを終了し、再度実施してください。"

    Public Const GCNS_MSG_XMLFILE_WRITE_ERROR As String = "伝送管理情報の更新に失敗しました。" & vbCrLf &
        "伝送通信ソフトを終了し、再度実施してください。"

    Public Const GCNS_MSG_UNHANDLEDEXCEPTION As String = "アプリケーションでエラーが発生しました。" & vbCrLf &
        "伝送通信ソフトを終了し、再度実施してください。"

    ''' <summary>
    ''' The two sentences are joined with &amp; and no vbCrLf, so they show as one paragraph wrapped
    ''' by the message box; the next two texts are built the same way.
    ''' </summary>
    Public Const GCNS_MSG_WK0002 As String = "更新プログラムのダウンロードが失敗しました。" &
        "最新プログラムの情報は介護伝送ソフトホームページから確認してください。"

    Public Const GCNS_MSG_WK0003 As String = "介護伝送ソフト新着情報の確認が失敗しました。" &
        "最新の情報は介護伝送ソフトホームページから確認してください。"

    Public Const GCNS_MSG_WK0004 As String = "マニュアルのダウンロードが失敗しました。" &
        "最新の情報は介護伝送ソフトホームページから確認してください。"

    ''' <summary>
    ''' The text starts mid-sentence with で, so it reads correctly only when appended after a noun
    ''' saying where the error occurred.
    ''' </summary>
    Public Const GCNS_SUBMSG_EXCEPTION As String = "でエラーが発生しました。" & vbCrLf &
        "伝送通信ソフトを終了し、再度実施してください。"

#End Region

#Region "機能：GFnc_Message"

    '''<summary>
    '''処理概要:エラーメッセージ出力処理（表示メッセージをメッセージボックス表示）
    '''</summary>
    '''<param name="sp_err_code"><para>IN:メッセージID</para></param>
    '''<param name="sp_msg"><para>IN:表示情報</para></param>
    '''<param name="def_btn">規定のボタン (省略可)</param>
    '''<returns><para>戻り値:メッセージクリック情報</para></returns>
    Public Function GFnc_Message(ByVal sp_err_code As String, ByVal sp_msg As String,
                                     Optional ByVal def_btn As System.Windows.Forms.MessageBoxDefaultButton =
                                     Windows.Forms.MessageBoxDefaultButton.Button1) As Short

        '----------------------------------------------------------------------------------------------------
        ' ダイアログの内容情報作成
        '----------------------------------------------------------------------------------------------------
        ' メッセージＩＤを元にタイトルバー、ボタン情報、
        ' アイコン情報を識別し、メッセージ内容と同時に表示する
        ' タイトルバー・・・ "警告"  "確認"  "情報"  "エラー"
        ' ボタン情報・・・・ "OK"    "OKｷｬﾝｾﾙ"
        ' アイコン情報・・・"Ｗ(警告)"  "Ｑ(確認)"  "Ｉ(情報)"  "Ｅ(エラー)"

        ''// メッセージのタイトル
        Dim ps_msg_caption As String
        ''// メッセージで表示するボタンの種類
        Dim pv_msg_btn As System.Windows.Forms.MessageBoxButtons
        ''// メッセージで表示するアイコンの種類
        Dim pv_msg_image As System.Windows.Forms.MessageBoxIcon

        '----------------------------------------------------------------------
        '//  メッセージＩＤの識別
        '----------------------------------------------------------------------
        ' タイトルバーとボタン情報、アイコン情報を識別
        '----------------------------------------------------------------------
        ' 一致するデータが無い場合はエラーのタイトル、アイコンと
        ' OKボタンを表示する
        '----------------------------------------------------------------------
        If sp_err_code.StartsWith("W") Then
            ' StartsWith with a string argument is case-sensitive, so only an upper-case W matches
            ' here; a Nothing ID throws NullReferenceException before any dialog appears.
            ps_msg_caption = GCNS_MSG_TITLE_WARNING
            pv_msg_btn = System.Windows.Forms.MessageBoxButtons.OK
            pv_msg_image = System.Windows.Forms.MessageBoxIcon.Exclamation
        ElseIf sp_err_code.StartsWith("E") Then
            ' E gives exactly the same dialog as the Else branch below.
            ps_msg_caption = GCNS_MSG_TITLE_ERROR
            pv_msg_btn = System.Windows.Forms.MessageBoxButtons.OK
            pv_msg_image = System.Windows.Forms.MessageBoxIcon.Error
        ElseIf sp_err_code.StartsWith("Q") Then
            ' Q is the only prefix that offers Cancel, so only Q-prefixed IDs can return 2
            ' (DialogResult.Cancel after CShort) instead of 1 for OK.
            ps_msg_caption = GCNS_MSG_TITLE_CONFIRM
            pv_msg_btn = System.Windows.Forms.MessageBoxButtons.OKCancel
            pv_msg_image = System.Windows.Forms.MessageBoxIcon.Question
        ElseIf sp_err_code.StartsWith("I") Then
            ps_msg_caption = GCNS_MSG_TITLE_INFORMATION
            pv_msg_btn = System.Windows.Forms.MessageBoxButtons.OK
            pv_msg_image = System.Windows.Forms.MessageBoxIcon.Information
        Else
            ' Any other first character, including lower case, digits or an empty ID, falls back
            ' to an error box, so "X123" shows エラー with the Error icon. The text shown is the ID
            ' in brackets, a line break, then sp_msg, so "E001" with "abc" displays [E001] above
            ' abc.
            ps_msg_caption = GCNS_MSG_TITLE_ERROR
            pv_msg_btn = System.Windows.Forms.MessageBoxButtons.OK
            pv_msg_image = System.Windows.Forms.MessageBoxIcon.Error
        End If

        '----------------------------------------------------------------------
        '//  ダイアログの表示
        '----------------------------------------------------------------------
        GFnc_Message =
            CShort(System.Windows.Forms.MessageBox.Show("[" & sp_err_code & "]" & vbCrLf & sp_msg, ps_msg_caption,
                                                 pv_msg_btn, pv_msg_image, def_btn))


    End Function

#End Region

#Region "機能：GFnc_MessageFromDLL"

    '''<summary>
    '''処理概要:DLL用エラーメッセージ出力処理（表示メッセージを最前面のメッセージボックス表示）
    '''</summary>
    '''<param name="sp_err_code"><para>IN:メッセージID</para></param>
    '''<param name="sp_msg"><para>IN:表示情報</para></param>
    '''<returns><para>戻り値:メッセージクリック情報</para></returns>
    Public Function GFnc_MessageFromDLL(ByVal sp_err_code As String, ByVal sp_msg As String,
                                     Optional ByVal def_btn As System.Windows.Forms.MessageBoxDefaultButton =
                                     Windows.Forms.MessageBoxDefaultButton.Button1) As Short
        '----------------------------------------------------------------------------------------------------
        ' ダイアログの内容情報作成
        '----------------------------------------------------------------------------------------------------
        ' メッセージＩＤを元にタイトルバー、ボタン情報、
        ' アイコン情報を識別し、メッセージ内容と同時に表示する
        ' タイトルバー・・・ "警告"  "確認"  "情報"  "エラー"
        ' ボタン情報・・・・ "OK"    "OKｷｬﾝｾﾙ"
        ' アイコン情報・・・"Ｗ(警告)"  "Ｑ(確認)"  "Ｉ(情報)"  "Ｅ(エラー)"

        ''// メッセージのタイトル
        Dim ps_msg_caption As String
        ''// メッセージで表示するボタンの種類
        Dim pv_msg_btn As System.Windows.Forms.MessageBoxButtons
        ''// メッセージで表示するアイコンの種類
        Dim pv_msg_image As System.Windows.Forms.MessageBoxIcon

        '----------------------------------------------------------------------
        '//  メッセージＩＤの識別
        '----------------------------------------------------------------------
        ' タイトルバーとボタン情報、アイコン情報を識別
        '----------------------------------------------------------------------
        ' 一致するデータが無い場合はエラーのタイトル、アイコンと
        ' OKボタンを表示する
        '----------------------------------------------------------------------
        If sp_err_code.StartsWith("W") Then
            ' This repeats the prefix mapping of GFnc_Message. A prefix added or changed there
            ' must also change here, or the two routines will show different dialogs for the same
            ' ID.
            ps_msg_caption = GCNS_MSG_TITLE_WARNING
            pv_msg_btn = System.Windows.Forms.MessageBoxButtons.OK
            pv_msg_image = System.Windows.Forms.MessageBoxIcon.Exclamation
        ElseIf sp_err_code.StartsWith("E") Then
            ps_msg_caption = GCNS_MSG_TITLE_ERROR
            pv_msg_btn = System.Windows.Forms.MessageBoxButtons.OK
            pv_msg_image = System.Windows.Forms.MessageBoxIcon.Error
        ElseIf sp_err_code.StartsWith("Q") Then
            ' As in GFnc_Message, only Q offers Cancel, so only Q-prefixed IDs can return 2.
            ps_msg_caption = GCNS_MSG_TITLE_CONFIRM
            pv_msg_btn = System.Windows.Forms.MessageBoxButtons.OKCancel
            pv_msg_image = System.Windows.Forms.MessageBoxIcon.Question
        ElseIf sp_err_code.StartsWith("I") Then
            ps_msg_caption = GCNS_MSG_TITLE_INFORMATION
            pv_msg_btn = System.Windows.Forms.MessageBoxButtons.OK
            pv_msg_image = System.Windows.Forms.MessageBoxIcon.Information
        Else
            ' After this mapping an invisible form is shown centred and made TopMost just before
            ' MessageBox.Show, so it is the active front window when the box opens. The form has
            ' Opacity 0 and no control box. It is disposed once the box returns, and the result is
            ' converted exactly as in GFnc_Message.
            ps_msg_caption = GCNS_MSG_TITLE_ERROR
            pv_msg_btn = System.Windows.Forms.MessageBoxButtons.OK
            pv_msg_image = System.Windows.Forms.MessageBoxIcon.Error
        End If

        '----------------------------------------------------------------------
        '//  ダイアログの表示
        '----------------------------------------------------------------------
        ''// メッセージ表示に使用するウィンドウ作成
        Dim form As New System.Windows.Forms.Form()
        ''//メッセージウィンドウを表示しない
        form.Opacity = 0
        ''//閉じるボタンを表示しない
        form.ControlBox = False
        ''//ウィンドウの位置を指定
        form.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        ''// ウィンドウ表示
        form.Show()
        ''// ダイアログを最前面に表示
        form.TopMost = True
        ''// メッセージ表示
        GFnc_MessageFromDLL =
            CShort(System.Windows.Forms.MessageBox.Show("[" & sp_err_code & "]" & vbCrLf & sp_msg, ps_msg_caption,
                                                 pv_msg_btn, pv_msg_image, def_btn))
        ''// メッセージ表示に使用したウィンドウを閉じる
        form.Dispose()



    End Function

#End Region

End Module
