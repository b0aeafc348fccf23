// Stand-ins for the eSign signature control (ProgIds eSign.eSignControl and eSign.eSignObj.1),
// the control that 012_eSign declares and Office documents embed, and for its InfoPath sibling
// (ESIGNLib); no control or COM here. The
// signer signs in the signing window (the mouse is the pen); the control then asks its document's
// hasher (IDocInfo) for the document's hash and keeps it with the signature. AppID is kept as
// given: the stand-in makes no licence decision of its own.
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Linq;
using System.Runtime.InteropServices;
using System.Windows.Forms;
using Devices;
using eSign;
using Microsoft.VisualBasic;

namespace Office
{
    /// <summary>
    /// What the signature controls share: the signer signs, the document's hash is taken through
    /// the control's grabber, and the signature stands only with it; verifying hashes again.
    /// </summary>
    public abstract class SigningControl
    {
        protected readonly List<byte> feed = new List<byte>();
        protected bool finished;
        byte[] hash;
        List<List<Point>> ink;

        public int IsSigned()
        {
            return ink != null ? 1 : 0;
        }

        /// <summary>
        /// The signer signs; on OK the document's hash is taken, and the signature stands only
        /// with it (a hasher that refuses leaves the control unsigned).
        /// </summary>
        public void StartSign()
        {
            string signer;
            using (var preferences = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(UserPreferences.Key))
                signer = preferences?.GetValue("SignerName") as string;
            string caption = string.IsNullOrEmpty(signer) ? "Signature" : "Signature: " + signer;
            using (var dialog = new SigningDialog(caption, null, new Size(400, 200), null, Rectangle.Empty, "OK", "Clear", "Cancel"))
            {
                if (dialog.ShowDialog() != DialogResult.OK || dialog.Ink.Strokes.Count == 0)
                    return;
                byte[] taken = DocumentHash(true);
                if (taken == null)
                    return;
                hash = taken;
                ink = dialog.Ink.Strokes.ToList();
            }
        }

        /// <summary>0 when the document is as it was signed, 1 when it changed, 2 when unsigned.</summary>
        public int VerifyDocument()
        {
            if (ink == null)
                return 2;
            byte[] now = DocumentHash(false);
            return now != null && now.SequenceEqual(hash) ? 0 : 1;
        }

        /// <summary>The hash the document's hasher feeds (at signing, after it names the document), or null.</summary>
        protected abstract byte[] DocumentHash(bool signing);

        public void GrabBytes(ref Array NextFeed)
        {
            feed.AddRange(NextFeed.Cast<byte>());
        }

        public void FinishGrab()
        {
            finished = true;
        }
    }

    [ProgId("eSign.eSignControl")]
    public class SignatureControl : SigningControl, IGrabber, IEmbedded
    {
        /// <summary>The document the control sits in (a workbook, a Word document).</summary>
        public object Container { get; set; }
        public string AppID { get; set; }
        public string TagData { get; set; }

        protected override byte[] DocumentHash(bool signing)
        {
            var hasher = (IDocInfo)Interaction.CreateObject(HasherOf(Container));
            IGrabber grabber = this;
            feed.Clear();
            finished = false;
            hasher.DocID(ref grabber);
            hasher.FeedGrabber(ref grabber);
            return finished ? feed.ToArray() : null;
        }

        /// <summary>The ProgId of the hasher of a document of that kind.</summary>
        static string HasherOf(object document)
        {
            return document is Microsoft.Office.Interop.Excel.Workbook ? "esExcel.eSignExcel" : "esWord.eSignWord";
        }

        public object GetParent()
        {
            return Container;
        }

        /// <summary>What the signature covers, as the document's hasher reads it: the TagData.</summary>
        public string OrgDocName
        {
            get { return TagData; }
        }
    }

    /// <summary>The same control as Word embeds it.</summary>
    [ProgId("eSign.eSignObj.1")]
    public class SignatureObject : SignatureControl
    {
    }

    /// <summary>
    /// The signature control of InfoPath forms (ESIGNLib): its hasher is esInfoPath.InfoPathSign,
    /// which may cancel the signing.
    /// </summary>
    public class InfoPathSignatureControl : SigningControl, ESIGNLib.IIPGrabber
    {
        public bool Cancelled { get; set; }

        protected override byte[] DocumentHash(bool signing)
        {
            var hasher = (ESIGNLib.IIPDocInfo)Interaction.CreateObject("esInfoPath.InfoPathSign");
            ESIGNLib.IIPGrabber grabber = this;
            feed.Clear();
            finished = Cancelled = false;
            if (signing)
                hasher.DocID(ref grabber);
            if (Cancelled)
                return null;
            hasher.FeedGrabber(ref grabber);
            return finished ? feed.ToArray() : null;
        }
    }
}

namespace eSign
{
    /// <summary>Stand-in for the eSign manager that 004_esExcel's upgrade support declares; nothing uses it.</summary>
    public interface eSMan
    {
    }

    public class eSManClass : eSMan
    {
    }
}
