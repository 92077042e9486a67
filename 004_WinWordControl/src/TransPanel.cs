using System;
using System.Windows.Forms;

namespace WinWordControl
{
    /// <summary>
    /// Panel with WS_EX_TRANSPARENT that keeps moving itself back to the top of the z-order
    /// whenever it loses focus, gets new UI cues or is laid out.
    /// </summary>
    public class TransPanel : Panel
    {
        protected override CreateParams CreateParams
        {
            get
            {
                CreateParams cp = base.CreateParams;

                // Turn on WS_EX_TRANSPARENT
                cp.ExStyle |= 0x20;

                return cp;
            }
        }
        /// <summary>
        /// Left empty so no background is painted and whatever lies beneath the panel stays
        /// visible.
        /// </summary>
        protected override void OnPaintBackground(PaintEventArgs pevent)
        {
        }

        protected override void OnLostFocus(EventArgs e)
        {
            this.BringToFront();
        }
        protected override void OnChangeUICues(UICuesEventArgs e)
        {

            this.BringToFront();
        }
        protected override void InitLayout()
        {
            this.BringToFront();
        }
		/// <summary> 
		/// Required designer variable.
		/// </summary>
		private System.ComponentModel.Container components = null;

		/// <summary> 
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose( bool disposing )
		{
			if( disposing )
			{
				if(components != null)
				{
					components.Dispose();
				}
			}
			base.Dispose( disposing );
		}

		#region Component Designer generated code
		/// <summary> 
		/// Required method for Designer support - do not modify 
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent()
		{
			this.components = new System.ComponentModel.Container();
		}
		#endregion

	}
}
