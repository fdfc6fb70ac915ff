/*
 * Turns message codes into MessageBox settings read from UIMessages.xml in the resources
 * directory. A single UIMessageResource is built when the class is first used: it loads the XML
 * root, then fills three tables that map the XML text to MessageBox enum values. Each lookup uses
 * an XPath query to find a message element by its code attribute. It then expands {NewLine} and
 * numbered {n} placeholders and returns the result either as a UIMessage or as plain text.
 */
using System.Xml;
using Solratra.Zalvaria.Jigyosyo.Util.Info;
using Microsoft.VisualBasic.CompilerServices;
using System.Collections;
using System.Windows.Forms;
using Solratra.Zalvaria.Jigyosyo.Util.Logger;
using System;

namespace Solratra.Zalvaria.Jigyosyo.Util.Resource {
  /// <summary>
  /// Holds the five values a caller needs to show a MessageBox; they are set once in the
  /// constructor and only read afterwards.
  /// </summary>
  public class UIMessage {
    private string title;
    private string message;
    private MessageBoxButtons buttons;
    private MessageBoxIcon icon;
    private MessageBoxDefaultButton defaultButton;

    /// <summary>
    /// The default button comes before the icon in this parameter list, which differs from the
    /// order of the fields.
    /// </summary>
    public UIMessage(string title, string message, MessageBoxButtons buttons, MessageBoxDefaultButton defaultButton, MessageBoxIcon icon) {
      this.title = title;
      this.message = message;
      this.buttons = buttons;
      this.icon = icon;
      this.defaultButton = defaultButton;
    }

    public string GetTitle() {
      return title;
    }

    public string GetMessage() {
      return message;
    }

    public MessageBoxButtons GetButtons() {
      return buttons;
    }

    public MessageBoxIcon GetIcon() {
      return icon;
    }

    public MessageBoxDefaultButton GetDefaultButton() {
      return defaultButton;
    }
  }

  public class UIMessageResource {
    /// <summary>
    /// These tables map the texts used in the XML buttons, icon and default elements to enum
    /// values; they are keyed by exact, case-sensitive text.
    /// </summary>
    private Hashtable buttonMap;
    private Hashtable iconMap;
    private Hashtable defaultButtonMap;
    private const string FileName = "UIMessages.xml";
    private XmlNode root;

    /// <summary>
    /// Built once by the static initializer; if loading fails, the type cannot initialise and any
    /// later use of the class throws.
    /// </summary>
    private static UIMessageResource resource = new UIMessageResource();

    private UIMessageResource() {
      buttonMap = new Hashtable();
      iconMap = new Hashtable();
      defaultButtonMap = new Hashtable();
      try {
        // The XML must load before the tables are filled, so a missing file stops construction
        // before any table entries exist.
        LoadXmlFile();
        SetDefaultData();
      }
      catch(Exception objException) {
        // Records the exception for the Visual Basic runtime's error state, then throws it again
        // to the caller.
        ProjectData.SetProjectError(objException);
        Exception e = objException;
        throw e;

      }
    }

    public static UIMessageResource GetInstance() {
      return resource;
    }

    /// <summary>
    /// Not-found codes are logged and thrown. A found node needs title, value, buttons, default and
    /// icon children, or reading InnerText on the missing one fails.
    /// </summary>
    public UIMessage GetUIMessage(string code) {
      string buttonsText;
      string defaultText;
      string iconText;
      string message;
      XmlNode targetNode = GetTargetNode(code);

      if (targetNode == null) {
        ResourceNotFoundException r = new ResourceNotFoundException("該当するリソースは見つかりません。[code=" + code + "]", code);
        LogUtil.WriteLog(r, "[コード：" + code + "]");
        throw r;
      }

      string title = targetNode["title"].InnerText;
      message = targetNode["value"].InnerText;
      buttonsText = targetNode["buttons"].InnerText;
      defaultText = targetNode["default"].InnerText;
      iconText = targetNode["icon"].InnerText;

      message = message.Replace("{NewLine}", System.Environment.NewLine);

      // An unmapped text makes the table return null, which Conversions.ToInteger turns into 0.
      // For example, buttons "Ok" gives MessageBoxButtons.OK, Button1 or MessageBoxIcon.None.
      return new UIMessage(title
        , message
        , (MessageBoxButtons)Conversions.ToInteger(buttonMap[buttonsText])
        , (MessageBoxDefaultButton)Conversions.ToInteger(defaultButtonMap[defaultText])
        , (MessageBoxIcon)Conversions.ToInteger(iconMap[iconText]));
    }

    public UIMessage GetUIMessage(string code, string[] @params) {
      string buttonsText;
      string defaultText;
      string iconText;
      string message;
      XmlNode targetNode = GetTargetNode(code);

      if (targetNode == null) {
        ResourceNotFoundException r = new ResourceNotFoundException("該当するリソースは見つかりません。[code=" + code + "]", code);
        LogUtil.WriteLog(r, "[コード：" + code + "]");
        throw r;
      }

      string title = targetNode["title"].InnerText;
      message = targetNode["value"].InnerText;
      buttonsText = targetNode["buttons"].InnerText;
      defaultText = targetNode["default"].InnerText;
      iconText = targetNode["icon"].InnerText;

      message = message.Replace("{NewLine}", System.Environment.NewLine);

      // Placeholders are replaced in index order after {NewLine}. With "{0} of {1}" and ["3","5"],
      // the result is "3 of 5". A parameter value that contains "{1}" is itself replaced by a
      // later step.
      if (@params != null) {
        for (int i = 0; i <= @params.Length - 1; i++) {
          message = message.Replace("{" + Conversions.ToString(i) + "}", @params[i]);
        }
      }

      return new UIMessage(title
        , message
        , (MessageBoxButtons)Conversions.ToInteger(buttonMap[buttonsText])
        , (MessageBoxDefaultButton)Conversions.ToInteger(defaultButtonMap[defaultText])
        , (MessageBoxIcon)Conversions.ToInteger(iconMap[iconText]));
    }

    private void LoadXmlFile() {
      XmlDocument xmlDoc = new XmlDocument();
      // With no resolver, references to external resources such as DTDs are not fetched while
      // loading.
      xmlDoc.XmlResolver = null;
      xmlDoc.PreserveWhitespace = false;
      // The directory and file name are joined directly, so the directory must end with a path
      // separator.
      xmlDoc.Load(ApplicationInfo.GetInstance().GetResourcesDirectory() + FileName);
      root = xmlDoc.DocumentElement;
    }

    private void SetDefaultData() {
      buttonMap.Add("OK", MessageBoxButtons.OK);
      buttonMap.Add("OKCancel", MessageBoxButtons.OKCancel);
      buttonMap.Add("YesNo", MessageBoxButtons.YesNo);
      buttonMap.Add("YesNoCancel", MessageBoxButtons.YesNoCancel);
      buttonMap.Add("RetryCancel", MessageBoxButtons.RetryCancel);
      buttonMap.Add("AbortRetryIgnore", MessageBoxButtons.AbortRetryIgnore);

      // Several texts map to the same icon: Error to Hand, Warning and Exclamation both to
      // Exclamation, and Information to Asterisk.
      iconMap.Add("Error", MessageBoxIcon.Hand);
      iconMap.Add("Warning", MessageBoxIcon.Exclamation);
      iconMap.Add("Exclamation", MessageBoxIcon.Exclamation);
      iconMap.Add("Question", MessageBoxIcon.Question);
      iconMap.Add("Information", MessageBoxIcon.Asterisk);

      defaultButtonMap.Add("Button1", MessageBoxDefaultButton.Button1);
      defaultButtonMap.Add("Button2", MessageBoxDefaultButton.Button2);
      defaultButtonMap.Add("Button3", MessageBoxDefaultButton.Button3);
    }

    private XmlNode GetTargetNode(string code) {
      // The query searches the whole document and returns the first message element whose code
      // attribute matches, or null if there is none.
      string xpath = "//message[@code='" + code + "']";
      return root.SelectSingleNode(xpath);
    }

    /// <summary>
    /// Only the value child is needed here. Title, buttons, default and icon are ignored, so this
    /// works for entries that lack them.
    /// </summary>
    public string GetUIMessageOnly(string code, string[] @params) {
      string v;//message

      XmlNode targetNode = GetTargetNode(code);

      if (targetNode == null) {
        ResourceNotFoundException r = new ResourceNotFoundException("該当するリソースは見つかりません。[code=" + code + "]", code);
        LogUtil.WriteLog(r, "[コード：" + code + "]");
        throw r;
      }

      v = targetNode["value"].InnerText;

      v = v.Replace("{NewLine}", System.Environment.NewLine);

      if (@params != null) {
        for (int i = 0; i <= @params.Length - 1; i++) {
          v = v.Replace("{" + Conversions.ToString(i) + "}", @params[i]);
        }
      }

      return v;
    }
  }
}
