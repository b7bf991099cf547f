/*
 * Declares the update form's controls and builds them in InitializeComponent: a heading label, a
 * details-view ListView with File Name, Copied and Where columns, and a timer enabled at a 1000 ms
 * interval. Each control is reached through a property; the timer1 setter attaches Timer1_Tick to
 * whichever timer is assigned, so the assignment in InitializeComponent is what hooks the tick,
 * and the timer raises it once the form's message loop runs.
 */
using Microsoft.VisualBasic.CompilerServices;
using System;
using System.CodeDom.Compiler;
using System.Collections.Generic;
using System.Diagnostics;
using System.Drawing;
using System.Runtime.CompilerServices;
using System.Windows.Forms;

namespace UpdateGalviRio
{
    public partial class frmUpdateGalviRio : Form
    {
        // Requis par le Concepteur Windows Form
        private System.ComponentModel.IContainer components;

        /// <summary>
        /// Backing fields for the control properties below; AccessedThroughProperty names the
        /// property that code is expected to go through.
        /// </summary>
        [AccessedThroughProperty("timer1")]
        private Timer _timer1;
        [AccessedThroughProperty("Label1")]
        private System.Windows.Forms.Label _Label1;
        [AccessedThroughProperty("ListView1")]
        private System.Windows.Forms.ListView _ListView1;
        [AccessedThroughProperty("filenames")]
        private System.Windows.Forms.ColumnHeader _filenames;
        [AccessedThroughProperty("copied")]
        private System.Windows.Forms.ColumnHeader _copied;
        [AccessedThroughProperty("where")]
        private System.Windows.Forms.ColumnHeader _where;

        // REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
        // Elle peut être modifiée en utilisant le Concepteur Windows Form.  
        // Ne la modifiez pas en utilisant l'éditeur de code.
        [DebuggerStepThrough()]
        private void InitializeComponent()
        {
            components = new System.ComponentModel.Container();
            timer1 = new System.Windows.Forms.Timer(components);
            Label1 = new System.Windows.Forms.Label();
            ListView1 = new System.Windows.Forms.ListView();
            filenames = new System.Windows.Forms.ColumnHeader();
            copied = new System.Windows.Forms.ColumnHeader();
            where = new System.Windows.Forms.ColumnHeader();
            SuspendLayout();
            // 
            // timer1
            // 
            timer1.Enabled = true;
            timer1.Interval = 1000;
            // 
            // Label1
            // 
            Label1.AutoSize = true;
            Label1.Font = new System.Drawing.Font("Microsoft Sans Serif", 16.0f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            Label1.Location = new System.Drawing.Point(100, 9);
            Label1.Name = "Label1";
            Label1.Size = new System.Drawing.Size(397, 26);
            Label1.TabIndex = 2;
            Label1.Text = "Applying GalviRio Program Updates...";
            // 
            // ListView1
            // 
            ListView1.Columns.AddRange(new System.Windows.Forms.ColumnHeader[] {
            filenames,
            copied,
            where});
            ListView1.Location = new System.Drawing.Point(52, 62);
            ListView1.Name = "ListView1";
            ListView1.Size = new System.Drawing.Size(833, 273);
            ListView1.TabIndex = 4;
            ListView1.UseCompatibleStateImageBehavior = false;
            ListView1.View = System.Windows.Forms.View.Details;
            // 
            // filenames
            // 
            filenames.Text = "File Name";
            filenames.Width = 130;
            // 
            // copied
            // 
            copied.Text = "Copied";
            copied.Width = 129;
            // 
            // where
            // 
            where.Text = "Where";
            where.Width = 544;
            // 
            // frmUpdateGalviRio
            // 
            AutoScaleDimensions = new System.Drawing.SizeF(6.0f, 13.0f);
            AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            ClientSize = new System.Drawing.Size(929, 414);
            Controls.Add(ListView1);
            Controls.Add(Label1);
            Name = "frmUpdateGalviRio";
            StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            Text = "Applying Updates to GalviRio";
            ResumeLayout(false);
            PerformLayout();
        }

        /// <summary>
        /// Detaches the handler from the old timer before storing the new one and attaches it
        /// afterwards, so replacing or nulling the timer moves or removes the handler. Removing
        /// with a freshly built delegate works because delegate removal matches on target and
        /// method.
        /// </summary>
        internal virtual Timer timer1
        {
            get
            {
                return _timer1;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler value1 = new EventHandler(Timer1_Tick);

                if (_timer1 != null)
                {
                    _timer1.Tick -= value1;
                }

                _timer1 = value;

                if (_timer1 != null)
                {
                    _timer1.Tick += value1;
                }
            }
        }

        /// <summary>
        /// Synchronized setters lock on the form instance while storing; unlike timer1, these only
        /// store the control and wire no events.
        /// </summary>
        internal virtual System.Windows.Forms.Label Label1
        {
            get
            {
                return _Label1;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Label1 = value;
            }
        }

        internal virtual System.Windows.Forms.ListView ListView1
        {
            get
            {
                return _ListView1;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _ListView1 = value;
            }
        }

        internal virtual System.Windows.Forms.ColumnHeader filenames
        {
            get
            {
                return _filenames;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _filenames = value;
            }
        }

        internal virtual System.Windows.Forms.ColumnHeader copied
        {
            get
            {
                return _copied;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _copied = value;
            }
        }

        internal virtual System.Windows.Forms.ColumnHeader where
        {
            get
            {
                return _where;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _where = value;
            }
        }
    }
}
