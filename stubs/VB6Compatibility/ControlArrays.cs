// Stand-in for the control arrays of Microsoft.VisualBasic.Compatibility.VB6 (VB6's indexed
// controls): only what the parts call.
using System.Collections.Generic;
using System.ComponentModel;
using System.Windows.Forms;

namespace Microsoft.VisualBasic.Compatibility.VB6
{
    public abstract class BaseControlArray : Component, ISupportInitialize
    {
        protected readonly SortedDictionary<short, Control> controls = new SortedDictionary<short, Control>();

        protected BaseControlArray(IContainer Container)
        {
            Container?.Add(this);
        }

        public void BeginInit()
        {
        }

        /// <summary>
        /// Empty in this stub, so no array-level events are ever raised; the library's EndInit
        /// hooks up the events of the controls already indexed.
        /// </summary>
        public void EndInit()
        {
        }

        protected void SetIndex(Control control, short Index)
        {
            controls[Index] = control;
        }
    }

    public class TextBoxArray : BaseControlArray
    {
        public TextBoxArray(IContainer Container) : base(Container)
        {
        }

        public void SetIndex(TextBox o, short Index)
        {
            base.SetIndex(o, Index);
        }

        public TextBox this[short Index]
        {
            get { return (TextBox)controls[Index]; }
        }
    }

    public class LabelArray : BaseControlArray
    {
        public LabelArray(IContainer Container) : base(Container)
        {
        }

        public void SetIndex(Label o, short Index)
        {
            base.SetIndex(o, Index);
        }

        public Label this[short Index]
        {
            get { return (Label)controls[Index]; }
        }
    }
}
