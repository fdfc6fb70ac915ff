/*
 * Copies offices, insurers and users from an older mdb database into the current database. The
 * public ConvertMDB resolves the source file path, reads all three lists over one source
 * connection, closes it, then inserts them in a single transaction on the target connection. The
 * converted flag is set only after a successful commit. While offices are read, the login office
 * number from the older version's ini file marks the billing office and is also saved as the last
 * login number.
 */
using System;
using System.Collections;
using System.Data;
using System.IO;
using System.Runtime.InteropServices;
using System.Text;
using Solratra.Zalvaria.Jigyosyo.Business.Converter.DAO;
using Solratra.Zalvaria.Jigyosyo.Business.Ledger.MInsurance.DAO;
using Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice.DAO;
using Solratra.Zalvaria.Jigyosyo.Business.Ledger.MUser.DAO;
using Solratra.Zalvaria.Jigyosyo.DAO;
using Solratra.Zalvaria.Jigyosyo.Util.Info;
using Solratra.Zalvaria.Jigyosyo.Util.Logger;
using Solratra.Zalvaria.Jigyosyo.Util.Resource;


namespace Solratra.Zalvaria.Jigyosyo.Business.Converter {

	/// <summary>  
	/// か2.1.2のデータベースを変換する機能です。
	/// </summary>
	public class ConvertManager {
		/// <summary>
		/// Win32 call that reads one key from an INI-format file into the buffer, writing at most
		/// nSize characters including the terminator, and returns the number of characters copied.
		/// </summary>
		[DllImport("KERNEL32.DLL", CharSet = CharSet.Auto)]
		public static extern int GetPrivateProfileString(string lpAppName, string lpKeyName, string lpDefault, StringBuilder lpReturnedString, int nSize, string lpFileName);

		/// <summary>  インスタンスの保持用フィールドです。</summary>
		private static ConvertManager singleton = new ConvertManager();

		/// <summary>  
		/// か2.1.2のデータベースを変換する機能を取得します。
		/// </summary>
		/// <returns>か2.1.2のデータベースを変換する機能</returns>
		public static ConvertManager GetInstance() {
			return singleton;
		}

		/// <summary>  
		/// インスタンスを生成します。
		/// </summary>
		private ConvertManager() {
		}

		/// <summary>  
		/// か2.1.2のデータベースを変換して登録します。
		/// </summary>
		/// <returns>変換結果 </returns>
		/// <exception cref="BusinessException">システムエラーが発生した際にスローされます。</exception>
		public ConvertResult ConvertMDB() {
			ConvertResult result = default;
			// か2.1.2のmdbファイルの存在を確認する
			string mdbFilePath = GetSourceMdbFilePath();
			// An empty path means the older version is not installed. The || short-circuits, so
			// File.Exists is never called with an empty path, and both cases give NonFile.
			if (mdbFilePath.Equals(string.Empty) || !IsExistMdb(mdbFilePath)) {
				result = ConvertResult.NonFile;
			} else {
				// Every exception from the conversion, including BusinessException and
				// DAOException, ends here as Failer, so none escapes this public method.
				try {
					// か2.1.2のmdbファイルからか3の各データを参照する
					result = ConvertMDB(mdbFilePath);
					// 変換済みフラグを更新する
					if (result == ConvertResult.Sucess) {
						// Only a committed conversion sets the flag. NonData leaves it unset.
						ApplicationInfo.GetInstance().SetConverted();
					}
				} catch (Exception) {
					result = ConvertResult.Failer;
				}
			}
			return result;
		}

		/// <summary>  
		/// か2.1.2のデータベースを変換して登録します。
		/// </summary>
		/// <param name="mdbFilePath">か2.1.2のデータベースのファイルパス</param>
		/// <returns>変換結果 </returns>
		/// <exception cref="BusinessException">システムエラーが発生した際にスローされます。</exception>
		private ConvertResult ConvertMDB(string mdbFilePath) {
			ConvertResult result = default;
			// か2.1.2のmdbファイルの内容を参照して, か3に登録する各データを作成する
			IDbConnection con2 = null;
			IList offices = null;
			IList insurances = null;
			IList users = null;
			// コネクションを取得する
			con2 = ConvertConnectionFactory.GetOpenConnection();
			try {
				offices = GetSourceOffices(con2);
				insurances = GetSourceInsurances(con2);
				users = GetSourceUsers(con2);
				// NonData is returned only when all three lists are empty. If any one has rows,
				// all three go on to registration, even the empty ones. The early return still
				// runs the finally that closes con2.
				if (offices.Count == 0 && insurances.Count == 0 && users.Count == 0) {
					result = ConvertResult.NonData;
					return result;
				}
			} catch (DAOException ex) {
				DAOException e = ex;
				throw e;
			} catch (Exception ex2) {
				Exception e2 = ex2;
				LogUtil.WriteLog(e2, UIMessageResource.GetInstance().GetUIMessage("EKB056"));
				throw new BusinessException((UIMessageResource.GetInstance().GetUIMessage("EKB001")).GetMessage(), e2);
			} finally {
				if (!(con2 == null)) {
					con2.Close();
				}
			}
			// か2.1.2から取得した対象を1トランザクションで登録する
			IDbConnection con = ConnectionFactory.GetOpenConnection();
			IDbTransaction tx = null;
			try {
				// トランザクション開始
				tx = con.BeginTransaction();
				// 作成した対象を登録する
				RegistOffices(tx, offices);
				RegistInsurances(tx, insurances);
				RegistUsers(tx, users);
				// トランザクションコミット
				tx.Commit();
				// 変換処理がエラー無く終了したら'しかmdbファイルの変換OK
				result = ConvertResult.Sucess;
			} catch (DAOException eX) {
				DAOException e = eX;
				// トランザクションロールバック
				tx.Rollback();
				throw e;
			} catch (Exception eX2) {
				Exception e2 = eX2;
				// トランザクションロールバック
				tx.Rollback();
				// The same pattern as the read phase: roll back first, then log under EKB057 and
				// wrap with EKB001.
				LogUtil.WriteLog(e2, UIMessageResource.GetInstance().GetUIMessage("EKB057"));
				throw new BusinessException((UIMessageResource.GetInstance().GetUIMessage("EKB001")).GetMessage(), e2);
			} finally {
				if (!(con == null)) {
					con.Close();
				}
			}
			return result;
		}


		/// <summary>  
		/// か2.1.2のMDBファイルの存在を確認します。
		/// </summary>
		/// <param name="mdbFilePath">か2.1.2のMDBファイルのパス</param>
		/// <returns>か2.1.2のMDBファイルの有無</returns>
		private bool IsExistMdb(string mdbFilePath) {
			return File.Exists(mdbFilePath);
		}

		/// <summary>  
		/// か2.1.2の環境情報を取得し, か2.1.2の設定ファイルからかMDBファイルの情報を取得します。
		/// </summary>
		/// <returns>か2.1.2のMDBファイルの情報</returns>
		private string GetSourceMdbFilePath() {
			string mdbFilePath;

			// When the older version is not installed, an empty string is returned, and the caller
			// treats it as NonFile.
			if (!ApplicationInfo.GetInstance().IsInstalledZalvariaVer31()) {
				mdbFilePath = string.Empty;
			} else {
				// か2.1.2のファイルパスを取得する
				mdbFilePath = ApplicationInfo.GetInstance().GetZalvariaVer31MdbFilePath();
			}
			return mdbFilePath;
		}

		/// <summary>  
		/// か2.1.2の事業所データを元に, か3に登録する事業所データを作成します。
		/// </summary>
		/// <param name="con">コネクション</param>
		/// <returns>か3に登録する事業所データのリスト</returns>
		/// <exception cref="DAOException">データベースアクセス時に例外が発生した際にスローされます</exception>
		private System.Collections.IList GetSourceOffices(System.Data.IDbConnection con) {
			// か2.1.2の事業所データ取得
			IList offices = ConvertDAOFactory.GetOfficeLedgerConvertDAO().FindAllOffices(con);
			// The ini value is read before the loop so that each office number can be compared
			// against it.
			string loginNo = GetOldLoginOfficeNo();
			// ログイン事業所番号の事業所を請求先とする.
			foreach (Business.Ledger.MOffice.TO.Office office in offices) {
				// For example, if the ini holds "0001", the office numbered "0001" becomes the
				// billing office and the rest stay unmarked.
				if (office.GetOfficeNo().Equals(loginNo)) {
					office.SetOwnOffice(true);
					break;
				}
			}
			// ログイン事業所番号はユーザが入力していた項目なので, ログイン事業所番号が設定されている事業所を請求先とする
			// 前回ログイン事業所番号も更新する
			ApplicationInfo.GetInstance().SetLastLoginNo(loginNo);
			// The last login number is saved even when no office matched, including the fallback
			// value "default".
			return offices;
		}

		/// <summary>  
		/// か2.1.2の保険者データを元に, か3に登録する保険者データを作成します。
		/// </summary>
		/// <param name="con">コネクション</param>
		/// <returns>か3に登録する保険者データのリスト</returns>
		/// <exception cref="DAOException">データベースアクセス時に例外が発生した際にスローされます</exception>
		private System.Collections.IList GetSourceInsurances(System.Data.IDbConnection con) {
			return ConvertDAOFactory.GetInsuranceLedgerConvertDAO().FindAllInsurances(con);
		}

		/// <summary>  
		/// か2.1.2のユーザデータを元に, か3に登録するユーザデータを作成します。
		/// </summary>
		/// <param name="con">コネクション</param>
		/// <returns>か3に登録する認証ユーザデータのリスト</returns>
		/// <exception cref="DAOException">データベースアクセス時に例外が発生した際にスローされます</exception>
		private System.Collections.IList GetSourceUsers(System.Data.IDbConnection con) {
			return ConvertDAOFactory.GetUserLedgerConvertDAO().FindAllUsers(con);
		}

		/// <summary>  
		/// かの事業所データのリストを元に, か3に事業所データを登録します。
		/// </summary>
		/// <param name="tx">トランザクション</param>
		/// <param name="offices">か3の事業所データのリスト</param>
		/// <exception cref="DAOException">データベースアクセス時に例外が発生した際にスローされます</exception>
		private void RegistOffices(System.Data.IDbTransaction tx, System.Collections.IList offices) {
			// か3に登録する事業所データ挿入
			OfficeLedgerDAOFactory.GetOfficeLedgerDAO().InsertOffices(ref tx, offices);
		}

		/// <summary>  
		/// かの保険者データのリストを元に, か3に保険者データを登録します。
		/// </summary>
		/// <param name="tx">トランザクション</param>
		/// <param name="insurances">か3の保険者データのリスト</param>
		/// <exception cref="DAOException">データベースアクセス時に例外が発生した際にスローされます</exception>
		private void RegistInsurances(System.Data.IDbTransaction tx, System.Collections.IList insurances) {
			// か3に登録する保険者データ挿入
			InsuranceLedgerDAOFactory.GetInsuranceLedgerDAO().InsertInsurances(ref tx, insurances);
		}

		/// <summary>  
		/// かの認証ユーザデータのリストを元に, か3に認証ユーザデータを登録します。
		/// </summary>
		/// <param name="tx">トランザクション</param>
		/// <param name="users">か3の認証ユーザデータのリスト</param>
		/// <exception cref="DAOException">データベースアクセス時に例外が発生した際にスローされます</exception>
		private void RegistUsers(System.Data.IDbTransaction tx, System.Collections.IList users) {
			// か3に登録する認証ユーザデータ挿入
			UserLedgerDAOFactory.GetUserLedgerDAO().InsertUsers(ref tx, users);
		}

		/// <summary>  
		/// かのログイン事業所番号を取得します。
		/// </summary>
		/// <returns>かのログイン事業所番号</returns>
		private string GetOldLoginOfficeNo() {
			// Path of the older version's ini file, supplied by ApplicationInfo.
			string filePath = ApplicationInfo.GetInstance().GetZalvariaVer31IniFilePath();
			StringBuilder builder = new StringBuilder();
			// Reads key ID in section LASTLOGIN. If the key or file is missing, "default" is
			// copied instead. The buffer size passed is the builder's current capacity, so a
			// longer value is cut to fit it.
			GetPrivateProfileString("LASTLOGIN", "ID", "default", builder, builder.Capacity, filePath);
			return builder.ToString();
		}
	}

	/// <summary>  
	/// 変換処理の結果種別です。
	/// </summary>
	public enum ConvertResult {
		/// <summary>  
		/// 正常終了(変換を実行し, 変換対象のメンテナンスIDが見つかった場合)
		/// </summary>
		Sucess,
		/// <summary>  
		/// かMDBファイルが存在しないことで終了(変換用のMDBファイルが存在しない場合)
		/// </summary>
		NonFile,
		/// <summary>  
		/// かMDBファイルにデータが存在しないことで終了(変換を実行したが変換対象のメンテナンスIDが見つからなかった場合)
		/// </summary>
		NonData,
		/// <summary>  
		/// システムエラー発生により終了(変換をするように指示がきたが変換処理でエラーが起きた場合)
		/// </summary>
		Failer
	}
}
