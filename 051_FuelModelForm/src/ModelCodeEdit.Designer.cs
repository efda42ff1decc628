namespace FuelModelForm
{
    [global::Microsoft.VisualBasic.CompilerServices.DesignerGenerated()]
    public partial class ModelCodeEdit : FuelStdEditCtrl.EditControl
    {
    [global::System.Runtime.CompilerServices.AccessedThroughProperty("chkActive")]
    private FuelControls.FuelCheckBox _chkActive;
    [global::System.Runtime.CompilerServices.AccessedThroughProperty("numMaxMPG")]
    private FuelControls.FuelNumber _numMaxMPG;
    [global::System.Runtime.CompilerServices.AccessedThroughProperty("txtModelCode")]
    private FuelControls.FuelTextBox _txtModelCode;
    [global::System.Runtime.CompilerServices.AccessedThroughProperty("lblMaxMPG")]
    private global::System.Windows.Forms.Label _lblMaxMPG;
    [global::System.Runtime.CompilerServices.AccessedThroughProperty("lblMinMPG")]
    private global::System.Windows.Forms.Label _lblMinMPG;
    [global::System.Runtime.CompilerServices.AccessedThroughProperty("numMinMPG")]
    private FuelControls.FuelNumber _numMinMPG;
    [global::System.Runtime.CompilerServices.AccessedThroughProperty("lblModelCode")]
    private global::System.Windows.Forms.Label _lblModelCode;
    [global::System.Runtime.CompilerServices.AccessedThroughProperty("lblActive")]
    private global::System.Windows.Forms.Label _lblActive;

    public ModelCodeEdit() : base()
    {
        this.EnableFields += new FuelStdEditCtrl.EditControl.EnableFieldsEventHandler(this.ModelCodeEdit_EnableFields);
        this.SaveRow += new FuelStdEditCtrl.EditControl.SaveRowEventHandler(this.ModelCodeEdit_SaveRow);
        this.SetControlProperties += new FuelStdEditCtrl.EditControl.SetControlPropertiesEventHandler(this.ModelCodeEdit_SetControlProperties);
        this.BindRow += new FuelStdEditCtrl.EditControl.BindRowEventHandler(this.ModelCodeEdit_BindRow);

        //This call is required by the Component Designer.
        this.InitializeComponent();
    }

    //UserControl overrides dispose to clean up the component list.
    [global::System.Diagnostics.DebuggerNonUserCode()]
    protected override void Dispose(bool disposing)
    {
        if (disposing && this.components != null)
        {
            this.components.Dispose();
        }

        base.Dispose(disposing);
    }

    //Required by the Component Designer
    private global::System.ComponentModel.IContainer components;

    //NOTE: The following procedure is required by the Component Designer
    //It can be modified using the Component Designer.
    //Do not modify it using the code editor.
    [global::System.Diagnostics.DebuggerStepThrough()]
    private void InitializeComponent()
    {
                this._chkActive = new FuelControls.FuelCheckBox();
                this._numMaxMPG = new FuelControls.FuelNumber();
                this._txtModelCode = new FuelControls.FuelTextBox();
                this._lblMaxMPG = new global::System.Windows.Forms.Label();
                this._lblMinMPG = new global::System.Windows.Forms.Label();
                this._numMinMPG = new FuelControls.FuelNumber();
                this._lblModelCode = new global::System.Windows.Forms.Label();
                this._lblActive = new global::System.Windows.Forms.Label();
                this.SuspendLayout();
                // 
                // chkActive
                // 
                this.chkActive.AutoSize = true;
                this.chkActive.ImeMode = global::System.Windows.Forms.ImeMode.NoControl;
                this.chkActive.Location = new global::System.Drawing.Point(228, 101);
                this.chkActive.Name = "chkActive";
                this.chkActive.Size = new global::System.Drawing.Size(44, 17);
                this.chkActive.TabIndex = 4;
                this.chkActive.Text = "Yes";
                this.chkActive.UseVisualStyleBackColor = true;
                this.chkActive.ValidValue = false;
                // 
                // numMaxMPG
                // 
                this.numMaxMPG.DecimalPlaces = 0;
                this.numMaxMPG.Location = new global::System.Drawing.Point(228, 150);
                this.numMaxMPG.Name = "numMaxMPG";
                this.numMaxMPG.Size = new global::System.Drawing.Size(54, 20);
                this.numMaxMPG.TabIndex = 8;
                this.numMaxMPG.Text = "0";
                this.numMaxMPG.TextAlign = global::System.Windows.Forms.HorizontalAlignment.Right;
                this.numMaxMPG.TypeNumber = FuelControls.FuelNumber.Type.Integer;
                // 
                // txtModelCode
                // 
                this.txtModelCode.CharacterCasing = global::System.Windows.Forms.CharacterCasing.Upper;
                this.txtModelCode.Location = new global::System.Drawing.Point(228, 73);
                this.txtModelCode.Name = "txtModelCode";
                this.txtModelCode.Size = new global::System.Drawing.Size(220, 20);
                this.txtModelCode.TabIndex = 2;
                this.txtModelCode.ValidText = "";
                // 
                // lblMaxMPG
                // 
                this.lblMaxMPG.AutoSize = true;
                this.lblMaxMPG.ImeMode = global::System.Windows.Forms.ImeMode.NoControl;
                this.lblMaxMPG.Location = new global::System.Drawing.Point(115, 153);
                this.lblMaxMPG.Name = "lblMaxMPG";
                this.lblMaxMPG.Size = new global::System.Drawing.Size(61, 13);
                this.lblMaxMPG.TabIndex = 7;
                this.lblMaxMPG.Text = "lblMaxMPG";
                // 
                // lblMinMPG
                // 
                this.lblMinMPG.AutoSize = true;
                this.lblMinMPG.ImeMode = global::System.Windows.Forms.ImeMode.NoControl;
                this.lblMinMPG.Location = new global::System.Drawing.Point(115, 127);
                this.lblMinMPG.Name = "lblMinMPG";
                this.lblMinMPG.Size = new global::System.Drawing.Size(58, 13);
                this.lblMinMPG.TabIndex = 5;
                this.lblMinMPG.Text = "lblMinMPG";
                // 
                // numMinMPG
                // 
                this.numMinMPG.DecimalPlaces = 0;
                this.numMinMPG.Location = new global::System.Drawing.Point(228, 124);
                this.numMinMPG.Name = "numMinMPG";
                this.numMinMPG.Size = new global::System.Drawing.Size(54, 20);
                this.numMinMPG.TabIndex = 6;
                this.numMinMPG.Text = "0";
                this.numMinMPG.TextAlign = global::System.Windows.Forms.HorizontalAlignment.Right;
                this.numMinMPG.TypeNumber = FuelControls.FuelNumber.Type.Integer;
                // 
                // lblModelCode
                // 
                this.lblModelCode.AutoSize = true;
                this.lblModelCode.ImeMode = global::System.Windows.Forms.ImeMode.NoControl;
                this.lblModelCode.Location = new global::System.Drawing.Point(115, 76);
                this.lblModelCode.Name = "lblModelCode";
                this.lblModelCode.Size = new global::System.Drawing.Size(71, 13);
                this.lblModelCode.TabIndex = 1;
                this.lblModelCode.Text = "lblModelCode";
                // 
                // lblActive
                // 
                this.lblActive.AutoSize = true;
                this.lblActive.ImeMode = global::System.Windows.Forms.ImeMode.NoControl;
                this.lblActive.Location = new global::System.Drawing.Point(115, 102);
                this.lblActive.Name = "lblActive";
                this.lblActive.Size = new global::System.Drawing.Size(47, 13);
                this.lblActive.TabIndex = 3;
                this.lblActive.Text = "lblActive";
                // 
                // ModelCodeEdit
                // 
                this.AutoScaleDimensions = new global::System.Drawing.SizeF(6f, 13f);
                this.Controls.Add(this.chkActive);
                this.Controls.Add(this.numMaxMPG);
                this.Controls.Add(this.txtModelCode);
                this.Controls.Add(this.lblMaxMPG);
                this.Controls.Add(this.lblMinMPG);
                this.Controls.Add(this.numMinMPG);
                this.Controls.Add(this.lblModelCode);
                this.Controls.Add(this.lblActive);
                this.Name = "ModelCodeEdit";
                this.Size = new global::System.Drawing.Size(565, 307);
                this.Controls.SetChildIndex(this.lblActive, 0);
                this.Controls.SetChildIndex(this.lblModelCode, 0);
                this.Controls.SetChildIndex(this.numMinMPG, 0);
                this.Controls.SetChildIndex(this.lblMinMPG, 0);
                this.Controls.SetChildIndex(this.lblMaxMPG, 0);
                this.Controls.SetChildIndex(this.txtModelCode, 0);
                this.Controls.SetChildIndex(this.numMaxMPG, 0);
                this.Controls.SetChildIndex(this.chkActive, 0);
                this.ResumeLayout(false);
        this.PerformLayout();
    }
    internal virtual FuelControls.FuelCheckBox chkActive
{
        get
{
            return _chkActive;
        }
    
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set
{
            _chkActive = value;
        }
    }
    internal virtual FuelControls.FuelNumber numMaxMPG
{
        get
{
            return _numMaxMPG;
        }
    
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set
{
            _numMaxMPG = value;
        }
    }
    internal virtual FuelControls.FuelTextBox txtModelCode
{
        get
{
            return _txtModelCode;
        }
    
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set
{
            _txtModelCode = value;
        }
    }
    internal virtual global::System.Windows.Forms.Label lblMaxMPG
{
        get
{
            return _lblMaxMPG;
        }
    
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set
{
            _lblMaxMPG = value;
        }
    }
    internal virtual global::System.Windows.Forms.Label lblMinMPG
{
        get
{
            return _lblMinMPG;
        }
    
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set
{
            _lblMinMPG = value;
        }
    }
    internal virtual FuelControls.FuelNumber numMinMPG
{
        get
{
            return _numMinMPG;
        }
    
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set
{
            _numMinMPG = value;
        }
    }
    internal virtual global::System.Windows.Forms.Label lblModelCode
{
        get
{
            return _lblModelCode;
        }
    
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set
{
            _lblModelCode = value;
        }
    }
    internal virtual global::System.Windows.Forms.Label lblActive
{
        get
{
            return _lblActive;
        }
    
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set
{
            _lblActive = value;
        }
    }
    }

}
