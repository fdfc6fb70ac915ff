using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System.ComponentModel;
using System.Diagnostics;
using System.Drawing;
using System.Windows.Forms;

namespace Solratra.Zalvaria.Jigyosyo.UI.Menu
{
    [global::Microsoft.VisualBasic.CompilerServices.DesignerGenerated()]
    public partial class AutoBackupForm : System.Windows.Forms.Form
    {
        //Form は、コンポーネント一覧に後処理を実行するために dispose をオーバーライドします。
        [System.Diagnostics.DebuggerNonUserCode()]
        protected override void Dispose(bool disposing)
        {
            try
            {
                if (disposing && components != null)
                {
                    components.Dispose();
                }
            }
            finally
            {
                base.Dispose(disposing);
            }
        }

        //Windows フォーム デザイナーで必要です。
        private System.ComponentModel.IContainer components;

        //メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
        //Windows フォーム デザイナーを使用して変更できます。  
        //コード エディターを使って変更しないでください。
        [System.Diagnostics.DebuggerStepThrough()]
        private void InitializeComponent()
        {
            Panel1 = new System.Windows.Forms.Panel();
            Label2 = new System.Windows.Forms.Label();
            Panel1.SuspendLayout();
            this.SuspendLayout();
            //
            //Panel1
            //
            Panel1.BackColor = System.Drawing.Color.Blue;
            Panel1.Controls.Add(Label2);
            Panel1.Location = new System.Drawing.Point(13, 13);
            Panel1.Name = "Panel1";
            Panel1.Size = new System.Drawing.Size(239, 77);
            Panel1.TabIndex = 0;
            //
            //Label2
            //
            Label2.BackColor = System.Drawing.Color.White;
            Label2.Location = new System.Drawing.Point(10, 8);
            Label2.Name = "Label2";
            Label2.Size = new System.Drawing.Size(220, 60);
            Label2.TabIndex = 1;
            Label2.Text = "自動バックアップ中です。";
            Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            //
            //AutoBackupForm
            //
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit;
            this.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(250)))), ((int)(((byte)(240)))), ((int)(((byte)(183)))));
            this.ClientSize = new System.Drawing.Size(264, 102);
            this.ControlBox = false;
            this.Controls.Add(Panel1);
            this.Font = new System.Drawing.Font("ＭＳ ゴシック", 9F);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "AutoBackupForm";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Text = "終了処理";
            this.TopMost = true;
            Panel1.ResumeLayout(false);
            this.ResumeLayout(false);
        }
        internal virtual System.Windows.Forms.Panel Panel1 { get; set; }

        internal virtual System.Windows.Forms.Label Label2 { get; set; }
    }
}
