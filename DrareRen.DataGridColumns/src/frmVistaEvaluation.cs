/*
 * Shows a fixed-size dialog telling the user they lack full administrative rights and listing
 * steps to launch the system configuration utility and turn off UAC. The constructor hooks the
 * Load event and then builds the controls. All message text is filled in on Load, so the public
 * curAppName set after construction but before the form is shown still appears in the message. The
 * read-only text box holds the utility's full path for copying.
 */
using System;
using Microsoft.VisualBasic;
using System.Drawing;
using System.Diagnostics;
using System.Windows.Forms;
using System.Data.SqlClient;

namespace DrareRen.DataGridColumns
{
    public class frmVistaEvaluation : System.Windows.Forms.Form
    {
        private System.Windows.Forms.Label _Label2;
        private System.Windows.Forms.TextBox _TextBox1;
        private System.Windows.Forms.Label _Label1;
        private System.Windows.Forms.Label _Label3;
        /// <summary>
        /// Inserted twice into the main message on Load; the constructor resets it to empty, so it
        /// must be assigned before the form is shown or the sentences read with a blank name.
        /// </summary>
        public string curAppName = "";

        /// <summary>
        /// Each control property setter is marked Synchronized, so assignments lock on the form
        /// instance; the getters do not lock.
        /// </summary>
        internal virtual System.Windows.Forms.TextBox TextBox1
        {
            get
            {
                return _TextBox1;
            }

            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _TextBox1 = value;
            }
        }

        internal virtual System.Windows.Forms.Label Label1
        {
            get
            {
                return _Label1;
            }

            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _Label1 = value;
            }
        }

        internal virtual System.Windows.Forms.Label Label2
        {
            get
            {
                return _Label2;
            }

            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _Label2 = value;
            }
        }

        internal virtual System.Windows.Forms.Label Label3
        {
            get
            {
                return _Label3;
            }

            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _Label3 = value;
            }
        }

        //Form overrides dispose to clean up the component list.
        protected override void Dispose(bool disposing)
        {
            // Only the explicit Dispose path releases the designer container; the null check
            // covers a form whose container was never created.
            if (disposing)
            {
                if (components != null) components.Dispose();
            }
            base.Dispose(disposing);
        }

        //Required by the Windows Form Designer
        private System.ComponentModel.IContainer components;

        //NOTE: The following procedure is required by the Windows Form Designer
        //It can be modified using the Windows Form Designer.  
        //Do not modify it using the code editor.
        [System.Diagnostics.DebuggerStepThrough()]
        private void InitializeComponent()
        {
            TextBox1 = new System.Windows.Forms.TextBox();
            Label1 = new System.Windows.Forms.Label();
            Label2 = new System.Windows.Forms.Label();
            Label3 = new System.Windows.Forms.Label();
            this.SuspendLayout();
            //
            //TextBox1
            //
            TextBox1.Location = new System.Drawing.Point(12, 132);
            TextBox1.Name = "TextBox1";
            TextBox1.ReadOnly = true;
            TextBox1.Size = new System.Drawing.Size(370, 20);
            TextBox1.TabIndex = 0;
            TextBox1.Text = "";
            //
            //Label1
            //
            Label1.Dock = System.Windows.Forms.DockStyle.Top;
            Label1.Font = new System.Drawing.Font("Tahoma", 9f, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, (byte)0);
            Label1.ForeColor = System.Drawing.Color.DarkViolet;
            Label1.Name = "Label1";
            Label1.Size = new System.Drawing.Size(394, 73);
            Label1.TabIndex = 1;
            Label1.Text = "Label1";
            Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter;
            //
            //Label2
            //
            Label2.Dock = System.Windows.Forms.DockStyle.Bottom;
            Label2.Font = new System.Drawing.Font("Tahoma", 9f, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, (byte)0);
            Label2.ForeColor = System.Drawing.Color.Navy;
            Label2.Location = new System.Drawing.Point(0, 165);
            Label2.Name = "Label2";
            Label2.Size = new System.Drawing.Size(394, 165);
            Label2.TabIndex = 2;
            Label2.Text = "Label2";
            //
            //Label3
            //
            Label3.Font = new System.Drawing.Font("Tahoma", 9f, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, (byte)0);
            Label3.ForeColor = System.Drawing.Color.Navy;
            Label3.Location = new System.Drawing.Point(0, 92);
            Label3.Name = "Label3";
            Label3.Size = new System.Drawing.Size(394, 37);
            Label3.TabIndex = 3;
            Label3.Text = "Label3";
            //
            //frmVistaEvaluation
            //
            AutoScaleBaseSize = new System.Drawing.Size(5, 13);
            ClientSize = new System.Drawing.Size(394, 330);
            this.Controls.AddRange(new System.Windows.Forms.Control[] { Label3, Label2, Label1, TextBox1 });
            FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
            MaximizeBox = false;
            MinimizeBox = false;
            Name = "frmVistaEvaluation";
            StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            Text = "Not Enough Administrative Rights";
            this.ResumeLayout(false);

        }

        public frmVistaEvaluation() : base()
        {
            // Hooked before InitializeComponent, but the handler runs only when the form is first
            // shown, not during construction.
            Load += new System.EventHandler(frmVistaEvaluation_Load);
            curAppName = "";
            //This call is required by the Windows Form Designer.
            InitializeComponent();
        }

        private void frmVistaEvaluation_Load(System.Object sender, System.EventArgs e)
        {
            // With a system directory of C:\Windows\system32 this gives
            // C:\Windows\system32\msconfig.exe; the box is read-only, so the user can select and
            // copy it but not edit it.
            TextBox1.Text = Environment.SystemDirectory + @"\msconfig.exe";
            Label1.Text = "You do not have all Administrative Rights on this PC. Due to this situation " + curAppName + " can work in Demo Mode only." + "\n" + "In Order to Evaluate " + curAppName + " you have to unblock MS Vista restrictions on this PC." + "\n" + "Please follow the instruction provided below.";
            Label3.Text = "1. Launch MSCONFIG that is MS system utility. To run it Copy the text in the box below:";
            // Label2 is docked to the bottom and continues the numbered steps begun in Label3,
            // with steps separated by newline characters.
            Label2.Text = "Run Windows Explorer and Past the text into the Explorer box. Press 'Enter'.\n2. Click on the Tools tab. Scroll down until you find 'Disable UAC'. Click on that line. \n3. Press the 'Launch' button. \nA DOS command window will open. When the command is done, you can close the window.\nClose MSCONFIG. You need to reboot the computer for changes to apply." ;

        }

    }

}
