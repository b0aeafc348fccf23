// Stand-ins for InfoPath (Microsoft.Office.Interop.InfoPath), MSXML (MSXML2) and the InfoPath
// signature control's type library (ESIGNLib), as 006_esInfoPath calls them: an InfoPath with open
// forms, each form's XML. No InfoPath here; a host's example opens the forms.
using System;
using System.Collections.Generic;

namespace Microsoft.Office.Interop.InfoPath
{
    public class Application
    {
        public Application()
        {
            RunningHosts.Register("InfoPath.Application", this);
        }

        public XDocuments XDocuments { get; } = new XDocuments();
    }

    /// <summary>The open forms, from 0.</summary>
    public class XDocuments
    {
        readonly List<XDocument> all = new List<XDocument>();

        public int Count { get { return all.Count; } }

        public XDocument this[object varIndex] { get { return all[Convert.ToInt32(varIndex)]; } }

        /// <summary>Opens a form of that XML.</summary>
        public XDocument Open(string xml)
        {
            var form = new XDocument(xml);
            all.Add(form);
            return form;
        }

        public void Close(XDocument form)
        {
            all.Remove(form);
        }
    }

    public class XDocument
    {
        internal XDocument(string xml)
        {
            DOM = new MSXML2.DOMDocument { xml = xml };
            View = new View(this);
        }

        public MSXML2.DOMDocument DOM { get; }
        public View View { get; }
        public bool IsSigned { get; set; }
    }

    /// <summary>The form's view: edits made in it reach the DOM when it is updated.</summary>
    public class View
    {
        readonly XDocument form;

        internal View(XDocument form)
        {
            this.form = form;
        }

        /// <summary>The form's XML as edited in the view, not yet in the DOM (null: none).</summary>
        public string Edited { get; set; }

        public void ForceUpdate()
        {
            if (Edited != null)
                form.DOM.xml = Edited;
            Edited = null;
        }
    }
}

namespace MSXML2
{
    public class DOMDocument
    {
        public string xml { get; set; }
    }
}

namespace ESIGNLib
{
    /// <summary>What the InfoPath signature control asks of a form's hasher.</summary>
    public interface IIPDocInfo
    {
        string DocID(ref IIPGrabber SignObj);
        void FeedGrabber(ref IIPGrabber SignObj);
        byte Version { get; }
    }

    /// <summary>What the hasher feeds the form's hash to; Cancelled stops the signing.</summary>
    public interface IIPGrabber
    {
        bool Cancelled { get; set; }
        void GrabBytes(ref Array NextFeed);
        void FinishGrab();
    }
}
