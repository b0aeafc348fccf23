// Stand-in for Word's object model (Microsoft.Office.Interop.Word), as 016_VeldaTixOfficeAddIn
// calls it: an application with documents of text and inline shapes, and the events a host raises
// before printing and saving. No Word here; a host's example makes the document.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Linq;

namespace Microsoft.Office.Interop.Word
{
    public delegate void ApplicationEvents4_DocumentBeforePrintEventHandler(Document Doc, ref bool Cancel);
    public delegate void ApplicationEvents4_DocumentBeforeSaveEventHandler(Document Doc, ref bool SaveAsUI, ref bool Cancel);

    public class Application
    {
        public Application()
        {
            Documents = new Documents(this);
            RunningHosts.Register("Word.Application", this);
        }

        public Documents Documents { get; }
        /// <summary>
        /// No document exists until Documents.Add, so this is null before then; Word itself throws
        /// when ActiveDocument is read with no document open.
        /// </summary>
        public Document ActiveDocument { get; internal set; }

        public event ApplicationEvents4_DocumentBeforePrintEventHandler DocumentBeforePrint;
        public event ApplicationEvents4_DocumentBeforeSaveEventHandler DocumentBeforeSave;

        /// <summary>Nothing to repaint: this Word has no window.</summary>
        public void ScreenRefresh()
        {
        }

        /// <summary>Raised as Word does before it prints the document; true when it may go ahead.</summary>
        internal bool BeforePrint(Document document)
        {
            bool cancel = false;
            DocumentBeforePrint?.Invoke(document, ref cancel);
            return !cancel;
        }

        internal bool BeforeSave(Document document)
        {
            // SaveAsUI is always false here, whereas Word passes true when it is about to show the
            // Save As dialog, as for a document never saved.
            bool saveAsUI = false, cancel = false;
            DocumentBeforeSave?.Invoke(document, ref saveAsUI, ref cancel);
            return !cancel;
        }
    }

    public class Documents : IEnumerable
    {
        readonly Application application;
        readonly List<Document> all = new List<Document>();

        internal Documents(Application application)
        {
            this.application = application;
        }

        public int Count { get { return all.Count; } }

        /// <summary>A new, empty document, made the active one.</summary>
        public Document Add()
        {
            var document = new Document(application) { Name = "Document" + (all.Count + 1) };
            all.Add(document);
            application.ActiveDocument = document;
            return document;
        }

        public IEnumerator GetEnumerator()
        {
            return all.GetEnumerator();
        }
    }

    public enum WdProtectionType
    {
        wdNoProtection = -1,
        wdAllowOnlyRevisions = 0,
        wdAllowOnlyComments = 1,
        wdAllowOnlyFormFields = 2,
        wdAllowOnlyReading = 3,
    }

    public class Document
    {
        readonly Application application;
        string text = "";

        internal Document(Application application)
        {
            this.application = application;
            InlineShapes = new InlineShapes();
        }

        public string Name { get; set; }
        public InlineShapes InlineShapes { get; }
        public WdProtectionType ProtectionType { get; private set; } = WdProtectionType.wdNoProtection;

        /// <summary>The document's text; a protected document takes no edits.</summary>
        public string Text
        {
            get { return text; }
            set
            {
                if (ProtectionType != WdProtectionType.wdNoProtection)
                    throw new InvalidOperationException("This document is protected.");
                text = value ?? "";
            }
        }

        public void Protect(WdProtectionType Type)
        {
            ProtectionType = Type;
        }

        /// <summary>
        /// Unlike Word, whose PrintOut returns nothing and prints, this only raises
        /// DocumentBeforePrint and returns whether no handler cancelled; Save below does the same
        /// with DocumentBeforeSave.
        /// </summary>
        public bool PrintOut()
        {
            return application.BeforePrint(this);
        }

        public bool Save()
        {
            return application.BeforeSave(this);
        }
    }

    public class InlineShapes : IEnumerable
    {
        internal readonly List<InlineShape> all = new List<InlineShape>();

        public int Count { get { return all.Count; } }

        /// <summary>Embeds an object of the class named at the end of the document.</summary>
        public InlineShape AddOLEObject(string ClassType, Document document)
        {
            object embedded = Microsoft.VisualBasic.Interaction.CreateObject(ClassType);
            var control = embedded as global::Office.IEmbedded;
            if (control != null)
                control.Container = document;
            var shape = new InlineShape(this, new OLEFormat(ClassType, embedded));
            all.Add(shape);
            return shape;
        }

        public IEnumerator GetEnumerator()
        {
            return all.ToList().GetEnumerator();
        }
    }

    public enum WdInlineShapeType
    {
        wdInlineShapeEmbeddedOLEObject = 1,
        wdInlineShapeLinkedOLEObject = 2,
        wdInlineShapePicture = 3,
    }

    public enum WdOLEVerb
    {
        wdOLEVerbPrimary = 0,
        wdOLEVerbShow = -1,
        wdOLEVerbOpen = -2,
        wdOLEVerbHide = -3,
        wdOLEVerbUIActivate = -4,
    }

    public class InlineShape
    {
        readonly InlineShapes shapes;

        internal InlineShape(InlineShapes shapes, OLEFormat format)
        {
            this.shapes = shapes;
            OLEFormat = format;
        }

        /// <summary>
        /// Always an embedded OLE object here, whatever was embedded; Word reports each shape's own
        /// type, pictures and linked objects included.
        /// </summary>
        public WdInlineShapeType Type { get { return WdInlineShapeType.wdInlineShapeEmbeddedOLEObject; } }
        public OLEFormat OLEFormat { get; }
        public string AlternativeText { get; set; } = "";
        public bool Selected { get; private set; }

        public void Select()
        {
            foreach (InlineShape shape in shapes.all)
                shape.Selected = shape == this;
        }
    }

    public class OLEFormat
    {
        internal OLEFormat(string progId, object embedded)
        {
            ProgID = ClassType = progId;
            Object = embedded;
        }

        public string ProgID { get; }
        public string ClassType { get; }
        public object Object { get; }
        /// <summary>The embedded objects here have no window of their own to open or activate.</summary>
        public void DoVerb(object VerbIndex = null)
        {
        }
    }
}
