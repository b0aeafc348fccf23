// Stand-ins for the vendor's Word and preference components that 016_VeldaTixOfficeAddIn creates
// by ProgId (esWord.eSignWord, esPref.UserPreferences); not in the tree. They work on the Word
// stand-in's document and on the user's registry.
using System;
using System.Drawing;
using System.Linq;
using System.Runtime.InteropServices;
using System.Text;
using System.Windows.Forms;
using eSign;
using Microsoft.Office.Interop.Word;
using Microsoft.Win32;
using Application = Microsoft.Office.Interop.Word.Application;

namespace Office
{
    /// <summary>
    /// Signature fields in Word documents, and the Word document's hasher: the signature covers the
    /// document's text.
    /// </summary>
    [ProgId("esWord.eSignWord")]
    public class eSignWord : IDocInfo
    {
        public const string SettingsKey = @"Software\VeldaTix\Desktop\8.0\Plug-in Settings\Word";
        Application word;

        public void SetMSWordObject(Application WordApp)
        {
            word = WordApp;
        }

        /// <summary>A signature field (an embedded eSign.eSignObj.1) at the end of the active document.</summary>
        public void InsertSignBlock()
        {
            if (word.Documents.Count == 0)
                return;
            word.ActiveDocument.InlineShapes.AddOLEObject("eSign.eSignObj.1", word.ActiveDocument).Select();
        }

        /// <summary>Protects the active document: only its form fields (the signatures) stay open.</summary>
        public void ProtectDocument()
        {
            if (word.Documents.Count > 0)
                word.ActiveDocument.Protect(WdProtectionType.wdAllowOnlyFormFields);
        }

        /// <summary>The add-in's settings: whether printing and saving verify the signatures.</summary>
        public void ShowSettings()
        {
            using (RegistryKey key = Registry.CurrentUser.CreateSubKey(SettingsKey))
            using (var form = new Form { Text = "Configuration", FormBorderStyle = FormBorderStyle.FixedDialog, ClientSize = new Size(260, 110), StartPosition = FormStartPosition.CenterScreen })
            {
                var print = new CheckBox { Name = "ValidateOnPrint", Text = "Verify signatures before printing", Location = new Point(10, 10), AutoSize = true, Checked = (string)key.GetValue("ValidateOnPrint") == "True" };
                var save = new CheckBox { Name = "ValidateOnSave", Text = "Verify signatures before saving", Location = new Point(10, 36), AutoSize = true, Checked = (string)key.GetValue("ValidateOnSave") == "True" };
                var ok = new Button { Text = "OK", DialogResult = DialogResult.OK, Location = new Point(90, 74) };
                form.Controls.AddRange(new Control[] { print, save, ok });
                form.AcceptButton = ok;
                if (form.ShowDialog() != DialogResult.OK)
                    return;
                key.SetValue("ValidateOnPrint", print.Checked ? "True" : "False");
                key.SetValue("ValidateOnSave", save.Checked ? "True" : "False");
            }
        }

        /// <summary>
        /// Whether every signed field still holds: the document unchanged since each was signed.
        /// Each one that does not is named; with no signed field there is nothing to verify.
        /// </summary>
        public bool VerifyAllSigns()
        {
            var signed = word.ActiveDocument.InlineShapes.Cast<InlineShape>().Select(s => s.OLEFormat.Object as SignatureControl)
                .Where(c => c != null && c.IsSigned() == 1).ToList();
            if (signed.Count == 0)
            {
                MessageBox.Show("There are no signatures to verify.", "VeldaTix");
                return false;
            }
            int changed = signed.Count(c => c.VerifyDocument() != 0);
            if (changed > 0)
                MessageBox.Show(changed + " signature(s) do not match the document: it changed after signing.", "VeldaTix");
            return changed == 0;
        }

        public string DocID(ref IGrabber SignObj)
        {
            return ((Document)SignObj.GetParent()).Name;
        }

        /// <summary>Feeds the MD5 of the document's text (its UTF-16 bytes).</summary>
        public void FeedGrabber(ref IGrabber SignObj)
        {
            Array hash = Devices.ESutil.MD5(((Document)SignObj.GetParent()).Text);
            SignObj.GrabBytes(ref hash);
            SignObj.FinishGrab();
        }

        public byte Version
        {
            get { return 1; }
        }
    }

    /// <summary>The signer's preferences: the name and location the signatures carry.</summary>
    [ProgId("esPref.UserPreferences")]
    public class UserPreferences
    {
        public const string Key = @"Software\VeldaTix\Desktop\8.0\Preferences";

        public void Preferences()
        {
            using (RegistryKey key = Registry.CurrentUser.CreateSubKey(Key))
            using (var form = new Form { Text = "Preferences", FormBorderStyle = FormBorderStyle.FixedDialog, ClientSize = new Size(300, 110), StartPosition = FormStartPosition.CenterScreen })
            {
                var name = new TextBox { Name = "SignerName", Location = new Point(90, 10), Width = 200, Text = (string)key.GetValue("SignerName") };
                var place = new TextBox { Name = "Location", Location = new Point(90, 40), Width = 200, Text = (string)key.GetValue("Location") };
                var ok = new Button { Text = "OK", DialogResult = DialogResult.OK, Location = new Point(110, 74) };
                form.Controls.AddRange(new Control[] { new Label { Text = "Name", Location = new Point(10, 13) }, name, new Label { Text = "Location", Location = new Point(10, 43) }, place, ok });
                form.AcceptButton = ok;
                if (form.ShowDialog() != DialogResult.OK)
                    return;
                key.SetValue("SignerName", name.Text);
                key.SetValue("Location", place.Text);
            }
        }
    }
}
