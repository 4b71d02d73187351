/*
 * Shows a fixed, topmost dialog for editing five code-to-character replacement rows and two
 * separate repair switches, each with its own font choice. On load it copies saved values from the
 * application settings into the controls and fills every font list from the installed font
 * families. It then calls Exam for each row, which turns the typed code list into a preview string
 * drawn in the chosen font. Changing a row's font only restyles that row's preview. OK writes
 * every control back into the same settings and saves them, Default resets the controls without
 * saving, and Cancel closes without touching the settings.
 */
using System;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System.Windows.Forms;
using System.Runtime.CompilerServices;
using System.Drawing;

namespace TelvaNix
{
	/// <summary>
	/// Dialog whose controls are created and placed by InitializeComponent; the event wiring for
	/// buttons and row font lists lives in the property setters below, not in InitializeComponent
	/// itself.
	/// </summary>
	[global::Microsoft.VisualBasic.CompilerServices.DesignerGenerated()]
	public class 格式板_修复特殊符号 : System.Windows.Forms.Form
	{
#region 窗体代码
		//Form 重写 Dispose，以清理组件列表。
		[System.Diagnostics.DebuggerNonUserCode()]
		protected override void Dispose(bool disposing)
		{
			// The try/finally makes sure the base form is disposed even if disposing the component
			// container throws.
			try {
				// components is only non-null after InitializeComponent has run, so the null check
				// covers a constructor that failed early.
				if (disposing && components != null) {
					components.Dispose();
				}
			} finally {
				base.Dispose(disposing);
			}
		}
		/// <summary>
		/// Load is subscribed before InitializeComponent, but Fre_Load only runs when the form is
		/// first shown, so every control already exists by then.
		/// </summary>
		public 格式板_修复特殊符号()
		{
			Load += new System.EventHandler(Fre_Load);
			InitializeComponent();

		}

		/// <summary>
		/// Container that owns the tooltip component; disposing it in Dispose releases the tooltip
		/// together with the form.
		/// </summary>
		private System.ComponentModel.IContainer components;
		internal System.Windows.Forms.TableLayoutPanel TableLayoutPanel2;
		internal System.Windows.Forms.TextBox TextBox1;
		internal System.Windows.Forms.PictureBox PictureBox1;
		internal System.Windows.Forms.TableLayoutPanel TableLayoutPanel1;
		private Button _Cancel_Button;
		/// <summary>
		/// Assigning this property moves the Click handler from the old button to the new one, so
		/// exactly the current button is wired to Cancel_Button_Click and a replaced button never
		/// calls it twice.
		/// </summary>
		internal Button Cancel_Button {
			[System.Diagnostics.DebuggerNonUserCode()]
			get { return _Cancel_Button; }
			[System.Diagnostics.DebuggerNonUserCode(), MethodImpl(MethodImplOptions.Synchronized)]
			set {
				EventHandler value_Click = Cancel_Button_Click;
				if (_Cancel_Button != null) {
					_Cancel_Button.Click -= value_Click;
				}
				_Cancel_Button = value;
				if (_Cancel_Button != null) {
					_Cancel_Button.Click += value_Click;
				}
			}
		}
		private Button _OK_Button;
		/// <summary>
		/// Same rewiring pattern as Cancel_Button, here attaching OK_Button_Click, which is the
		/// only path that saves settings.
		/// </summary>
		internal Button OK_Button {
			[System.Diagnostics.DebuggerNonUserCode()]
			get { return _OK_Button; }
			[System.Diagnostics.DebuggerNonUserCode(), MethodImpl(MethodImplOptions.Synchronized)]
			set {
				EventHandler value_Click = OK_Button_Click;
				if (_OK_Button != null) {
					_OK_Button.Click -= value_Click;
				}
				_OK_Button = value;
				if (_OK_Button != null) {
					_OK_Button.Click += value_Click;
				}
			}
		}
		private Button _默认Button;
		/// <summary>
		/// Same rewiring pattern, attaching the handler that restores the built-in defaults.
		/// </summary>
		internal Button 默认Button {
			[System.Diagnostics.DebuggerNonUserCode()]
			get { return _默认Button; }
			[System.Diagnostics.DebuggerNonUserCode(), MethodImpl(MethodImplOptions.Synchronized)]
			set {
				EventHandler value_Click = 默认Button_Click;
				if (_默认Button != null) {
					_默认Button.Click -= value_Click;
				}
				_默认Button = value;
				if (_默认Button != null) {
					_默认Button.Click += value_Click;
				}
			}
		}
		internal System.Windows.Forms.TableLayoutPanel TableLayoutPanel3;
		internal System.Windows.Forms.Label Label1;
		internal System.Windows.Forms.Label Label32;
		internal System.Windows.Forms.Label Label2;
		/// <summary>
		/// Read-only preview for row 1; its text and font are set by Exam and its font again by
		/// _1Select_Changed.
		/// </summary>
		internal System.Windows.Forms.TextBox 格式板_修复特殊符号1例子TextBox;
		private System.Windows.Forms.ComboBox _格式板_修复特殊符号1字体ComboBox;
		/// <summary>
		/// Row 1 font list; the setter hooks SelectedIndexChanged so picking a font restyles the
		/// row 1 preview immediately.
		/// </summary>
		internal System.Windows.Forms.ComboBox 格式板_修复特殊符号1字体ComboBox {
			[System.Diagnostics.DebuggerNonUserCode()]
			get { return _格式板_修复特殊符号1字体ComboBox; }
			[System.Diagnostics.DebuggerNonUserCode(), MethodImpl(MethodImplOptions.Synchronized)]
			set {
				EventHandler value_SelectedIndexChanged = _1Select_Changed;
				if (_格式板_修复特殊符号1字体ComboBox != null) {
					_格式板_修复特殊符号1字体ComboBox.SelectedIndexChanged -= value_SelectedIndexChanged;
				}
				_格式板_修复特殊符号1字体ComboBox = value;
				if (_格式板_修复特殊符号1字体ComboBox != null) {
					_格式板_修复特殊符号1字体ComboBox.SelectedIndexChanged += value_SelectedIndexChanged;
				}
			}
		}
		/// <summary>
		/// Row 1 list of space-separated codes; Exam reads it to build the preview, and OK stores
		/// the raw text unchanged, without the trimming Exam applies.
		/// </summary>
		internal System.Windows.Forms.TextBox 格式板_修复特殊符号1ASCWTextBox;
		/// <summary>
		/// Row 1 on/off switch, loaded from and saved to its own boolean setting.
		/// </summary>
		internal System.Windows.Forms.CheckBox 格式板_修复特殊符号1CheckBox;
		internal System.Windows.Forms.TextBox 格式板_修复特殊符号2ASCWTextBox;
		internal System.Windows.Forms.TextBox 格式板_修复特殊符号3ASCWTextBox;
		internal System.Windows.Forms.TextBox 格式板_修复特殊符号4ASCWTextBox;
		internal System.Windows.Forms.CheckBox 格式板_修复特殊符号2CheckBox;
		internal System.Windows.Forms.CheckBox 格式板_修复特殊符号3CheckBox;
		internal System.Windows.Forms.CheckBox 格式板_修复特殊符号4CheckBox;
		internal System.Windows.Forms.CheckBox 格式板_修复特殊符号5CheckBox;
		internal System.Windows.Forms.TextBox 格式板_修复特殊符号5ASCWTextBox;
		internal System.Windows.Forms.TextBox 格式板_修复特殊符号2例子TextBox;
		internal System.Windows.Forms.TextBox 格式板_修复特殊符号3例子TextBox;
		internal System.Windows.Forms.TextBox 格式板_修复特殊符号4例子TextBox;
		internal System.Windows.Forms.TextBox 格式板_修复特殊符号5例子TextBox;
		private System.Windows.Forms.ComboBox _格式板_修复特殊符号2字体ComboBox;
		/// <summary>
		/// Rows 2 to 5 repeat the row 1 wiring; each font list restyles only the preview with the
		/// same row number.
		/// </summary>
		internal System.Windows.Forms.ComboBox 格式板_修复特殊符号2字体ComboBox {
			[System.Diagnostics.DebuggerNonUserCode()]
			get { return _格式板_修复特殊符号2字体ComboBox; }
			[System.Diagnostics.DebuggerNonUserCode(), MethodImpl(MethodImplOptions.Synchronized)]
			set {
				EventHandler value_SelectedIndexChanged = _2Select_Changed;
				if (_格式板_修复特殊符号2字体ComboBox != null) {
					_格式板_修复特殊符号2字体ComboBox.SelectedIndexChanged -= value_SelectedIndexChanged;
				}
				_格式板_修复特殊符号2字体ComboBox = value;
				if (_格式板_修复特殊符号2字体ComboBox != null) {
					_格式板_修复特殊符号2字体ComboBox.SelectedIndexChanged += value_SelectedIndexChanged;
				}
			}
		}
		private System.Windows.Forms.ComboBox _格式板_修复特殊符号3字体ComboBox;
		internal System.Windows.Forms.ComboBox 格式板_修复特殊符号3字体ComboBox {
			[System.Diagnostics.DebuggerNonUserCode()]
			get { return _格式板_修复特殊符号3字体ComboBox; }
			[System.Diagnostics.DebuggerNonUserCode(), MethodImpl(MethodImplOptions.Synchronized)]
			set {
				EventHandler value_SelectedIndexChanged = _3Select_Changed;
				if (_格式板_修复特殊符号3字体ComboBox != null) {
					_格式板_修复特殊符号3字体ComboBox.SelectedIndexChanged -= value_SelectedIndexChanged;
				}
				_格式板_修复特殊符号3字体ComboBox = value;
				if (_格式板_修复特殊符号3字体ComboBox != null) {
					_格式板_修复特殊符号3字体ComboBox.SelectedIndexChanged += value_SelectedIndexChanged;
				}
			}
		}
		private System.Windows.Forms.ComboBox _格式板_修复特殊符号4字体ComboBox;
		internal System.Windows.Forms.ComboBox 格式板_修复特殊符号4字体ComboBox {
			[System.Diagnostics.DebuggerNonUserCode()]
			get { return _格式板_修复特殊符号4字体ComboBox; }
			[System.Diagnostics.DebuggerNonUserCode(), MethodImpl(MethodImplOptions.Synchronized)]
			set {
				EventHandler value_SelectedIndexChanged = _4Select_Changed;
				if (_格式板_修复特殊符号4字体ComboBox != null) {
					_格式板_修复特殊符号4字体ComboBox.SelectedIndexChanged -= value_SelectedIndexChanged;
				}
				_格式板_修复特殊符号4字体ComboBox = value;
				if (_格式板_修复特殊符号4字体ComboBox != null) {
					_格式板_修复特殊符号4字体ComboBox.SelectedIndexChanged += value_SelectedIndexChanged;
				}
			}
		}
		private System.Windows.Forms.ComboBox _格式板_修复特殊符号5字体ComboBox;
		internal System.Windows.Forms.ComboBox 格式板_修复特殊符号5字体ComboBox {
			[System.Diagnostics.DebuggerNonUserCode()]
			get { return _格式板_修复特殊符号5字体ComboBox; }
			[System.Diagnostics.DebuggerNonUserCode(), MethodImpl(MethodImplOptions.Synchronized)]
			set {
				EventHandler value_SelectedIndexChanged = _5Select_Changed;
				if (_格式板_修复特殊符号5字体ComboBox != null) {
					_格式板_修复特殊符号5字体ComboBox.SelectedIndexChanged -= value_SelectedIndexChanged;
				}
				_格式板_修复特殊符号5字体ComboBox = value;
				if (_格式板_修复特殊符号5字体ComboBox != null) {
					_格式板_修复特殊符号5字体ComboBox.SelectedIndexChanged += value_SelectedIndexChanged;
				}
			}
		}
		/// <summary>
		/// Western repair switch; unlike rows 1 to 5 it has no code box and no preview.
		/// </summary>
		internal System.Windows.Forms.CheckBox 格式板_修复特殊符号西文CheckBox;
		private System.Windows.Forms.ToolTip _提示_ToolTip;
		internal System.Windows.Forms.ToolTip 提示_ToolTip {
			[System.Diagnostics.DebuggerNonUserCode()]
			get { return _提示_ToolTip; }
			[System.Diagnostics.DebuggerNonUserCode(), MethodImpl(MethodImplOptions.Synchronized)]
			set { _提示_ToolTip = value; }
		}
		internal System.Windows.Forms.CheckBox 格式板_修复特殊符号中文CheckBox;
		/// <summary>
		/// Font lists for the Western and Chinese switches have plain setters with no change
		/// handler, so picking a font here updates nothing until OK saves it.
		/// </summary>
		private System.Windows.Forms.ComboBox _格式板_修复特殊符号西文字体ComboBox;
		internal System.Windows.Forms.ComboBox 格式板_修复特殊符号西文字体ComboBox {
			[System.Diagnostics.DebuggerNonUserCode()]
			get { return _格式板_修复特殊符号西文字体ComboBox; }
			[System.Diagnostics.DebuggerNonUserCode(), MethodImpl(MethodImplOptions.Synchronized)]
			set { _格式板_修复特殊符号西文字体ComboBox = value; }
		}
		private System.Windows.Forms.ComboBox _格式板_修复特殊符号中文字体ComboBox;
		internal System.Windows.Forms.ComboBox 格式板_修复特殊符号中文字体ComboBox {
			[System.Diagnostics.DebuggerNonUserCode()]
			get { return _格式板_修复特殊符号中文字体ComboBox; }
			[System.Diagnostics.DebuggerNonUserCode(), MethodImpl(MethodImplOptions.Synchronized)]
			set { _格式板_修复特殊符号中文字体ComboBox = value; }
		}
		//注意: 以下过程是 Windows 窗体设计器所必需的
		//可以使用 Windows 窗体设计器修改它。
		//不要使用代码编辑器修改它。
		[System.Diagnostics.DebuggerStepThrough()]
		private void InitializeComponent()
		{
            this.components = new global::System.ComponentModel.Container();
            global::System.ComponentModel.ComponentResourceManager resources = new global::System.ComponentModel.ComponentResourceManager(typeof(格式板_修复特殊符号));
            this.TableLayoutPanel2 = new global::System.Windows.Forms.TableLayoutPanel();
            this.TextBox1 = new global::System.Windows.Forms.TextBox();
            this.PictureBox1 = new global::System.Windows.Forms.PictureBox();
            this.TableLayoutPanel1 = new global::System.Windows.Forms.TableLayoutPanel();
            this.Cancel_Button = new global::System.Windows.Forms.Button();
            this.OK_Button = new global::System.Windows.Forms.Button();
            this.默认Button = new global::System.Windows.Forms.Button();
            this.TableLayoutPanel3 = new global::System.Windows.Forms.TableLayoutPanel();
            this.格式板_修复特殊符号1CheckBox = new global::System.Windows.Forms.CheckBox();
            this.格式板_修复特殊符号1ASCWTextBox = new global::System.Windows.Forms.TextBox();
            this.格式板_修复特殊符号1例子TextBox = new global::System.Windows.Forms.TextBox();
            this.Label2 = new global::System.Windows.Forms.Label();
            this.Label1 = new global::System.Windows.Forms.Label();
            this.格式板_修复特殊符号1字体ComboBox = new global::System.Windows.Forms.ComboBox();
            this.Label32 = new global::System.Windows.Forms.Label();
            this.格式板_修复特殊符号2ASCWTextBox = new global::System.Windows.Forms.TextBox();
            this.格式板_修复特殊符号3ASCWTextBox = new global::System.Windows.Forms.TextBox();
            this.格式板_修复特殊符号4ASCWTextBox = new global::System.Windows.Forms.TextBox();
            this.格式板_修复特殊符号2CheckBox = new global::System.Windows.Forms.CheckBox();
            this.格式板_修复特殊符号3CheckBox = new global::System.Windows.Forms.CheckBox();
            this.格式板_修复特殊符号4CheckBox = new global::System.Windows.Forms.CheckBox();
            this.格式板_修复特殊符号5CheckBox = new global::System.Windows.Forms.CheckBox();
            this.格式板_修复特殊符号5ASCWTextBox = new global::System.Windows.Forms.TextBox();
            this.格式板_修复特殊符号2例子TextBox = new global::System.Windows.Forms.TextBox();
            this.格式板_修复特殊符号3例子TextBox = new global::System.Windows.Forms.TextBox();
            this.格式板_修复特殊符号4例子TextBox = new global::System.Windows.Forms.TextBox();
            this.格式板_修复特殊符号5例子TextBox = new global::System.Windows.Forms.TextBox();
            this.格式板_修复特殊符号2字体ComboBox = new global::System.Windows.Forms.ComboBox();
            this.格式板_修复特殊符号3字体ComboBox = new global::System.Windows.Forms.ComboBox();
            this.格式板_修复特殊符号4字体ComboBox = new global::System.Windows.Forms.ComboBox();
            this.格式板_修复特殊符号5字体ComboBox = new global::System.Windows.Forms.ComboBox();
            this.格式板_修复特殊符号西文CheckBox = new global::System.Windows.Forms.CheckBox();
            this.格式板_修复特殊符号中文CheckBox = new global::System.Windows.Forms.CheckBox();
            this.格式板_修复特殊符号西文字体ComboBox = new global::System.Windows.Forms.ComboBox();
            this.格式板_修复特殊符号中文字体ComboBox = new global::System.Windows.Forms.ComboBox();
            this.提示_ToolTip = new global::System.Windows.Forms.ToolTip(this.components);
            this.TableLayoutPanel2.SuspendLayout();
            ((global::System.ComponentModel.ISupportInitialize)this.PictureBox1).BeginInit();
            this.TableLayoutPanel1.SuspendLayout();
            this.TableLayoutPanel3.SuspendLayout();
            this.SuspendLayout();
            // 
            // TableLayoutPanel2
            // 
            this.TableLayoutPanel2.BackColor = global::System.Drawing.SystemColors.Window;
            this.TableLayoutPanel2.ColumnCount = 2;
            this.TableLayoutPanel2.ColumnStyles.Add(new global::System.Windows.Forms.ColumnStyle(global::System.Windows.Forms.SizeType.Absolute, 48F));
            this.TableLayoutPanel2.ColumnStyles.Add(new global::System.Windows.Forms.ColumnStyle(global::System.Windows.Forms.SizeType.Percent, 100F));
            this.TableLayoutPanel2.Controls.Add(this.TextBox1, 1, 0);
            this.TableLayoutPanel2.Controls.Add(this.PictureBox1, 0, 0);
            this.TableLayoutPanel2.Dock = global::System.Windows.Forms.DockStyle.Top;
            this.TableLayoutPanel2.Location = new global::System.Drawing.Point(0, 0);
            this.TableLayoutPanel2.Name = "TableLayoutPanel2";
            this.TableLayoutPanel2.RowCount = 1;
            this.TableLayoutPanel2.RowStyles.Add(new global::System.Windows.Forms.RowStyle(global::System.Windows.Forms.SizeType.Percent, 100F));
            this.TableLayoutPanel2.Size = new global::System.Drawing.Size(616, 100);
            this.TableLayoutPanel2.TabIndex = 30;
            // 
            // TextBox1
            // 
            this.TextBox1.BorderStyle = global::System.Windows.Forms.BorderStyle.None;
            this.TextBox1.Dock = global::System.Windows.Forms.DockStyle.Fill;
            this.TextBox1.Font = new global::System.Drawing.Font("黑体", 9F);
            this.TextBox1.Location = new global::System.Drawing.Point(51, 3);
            this.TextBox1.Multiline = true;
            this.TextBox1.Name = "TextBox1";
            this.TextBox1.ScrollBars = global::System.Windows.Forms.ScrollBars.Vertical;
            this.TextBox1.Size = new global::System.Drawing.Size(562, 94);
            this.TextBox1.TabIndex = 5;
            this.TextBox1.TabStop = false;
            this.TextBox1.Text = "　　ＡＳＣＷ编码区用于存储经过XXXXXXX认证的生僻字词典文件，请不要删除，否则XXXXXXXXXXX功能将无法正常生僻字。\r\n　　在编辑分辨率为1的屏幕上阅读WORD文档时，请使用“页宽”、“正文版式”等显示模式以得到最佳显示效果。";
            // 
            // PictureBox1
            // 
            this.PictureBox1.BackColor = global::System.Drawing.SystemColors.Window;
            this.PictureBox1.Dock = global::System.Windows.Forms.DockStyle.Fill;
            this.PictureBox1.Image = ((global::System.Drawing.Image)(resources.GetObject("PictureBox1.Image")));
            this.PictureBox1.InitialImage = null;
            this.PictureBox1.Location = new global::System.Drawing.Point(3, 3);
            this.PictureBox1.Name = "PictureBox1";
            this.PictureBox1.Size = new global::System.Drawing.Size(42, 94);
            this.PictureBox1.SizeMode = global::System.Windows.Forms.PictureBoxSizeMode.CenterImage;
            this.PictureBox1.TabIndex = 0;
            this.PictureBox1.TabStop = false;
            // 
            // TableLayoutPanel1
            // 
            this.TableLayoutPanel1.Anchor = ((global::System.Windows.Forms.AnchorStyles)((global::System.Windows.Forms.AnchorStyles.Bottom | global::System.Windows.Forms.AnchorStyles.Right)));
            this.TableLayoutPanel1.ColumnCount = 3;
            this.TableLayoutPanel1.ColumnStyles.Add(new global::System.Windows.Forms.ColumnStyle(global::System.Windows.Forms.SizeType.Percent, 33.33333F));
            this.TableLayoutPanel1.ColumnStyles.Add(new global::System.Windows.Forms.ColumnStyle(global::System.Windows.Forms.SizeType.Percent, 33.33333F));
            this.TableLayoutPanel1.ColumnStyles.Add(new global::System.Windows.Forms.ColumnStyle(global::System.Windows.Forms.SizeType.Percent, 33.33333F));
            this.TableLayoutPanel1.Controls.Add(this.Cancel_Button, 2, 0);
            this.TableLayoutPanel1.Controls.Add(this.OK_Button, 1, 0);
            this.TableLayoutPanel1.Controls.Add(this.默认Button, 0, 0);
            this.TableLayoutPanel1.Location = new global::System.Drawing.Point(445, 354);
            this.TableLayoutPanel1.Name = "TableLayoutPanel1";
            this.TableLayoutPanel1.RowCount = 1;
            this.TableLayoutPanel1.RowStyles.Add(new global::System.Windows.Forms.RowStyle(global::System.Windows.Forms.SizeType.Percent, 100F));
            this.TableLayoutPanel1.Size = new global::System.Drawing.Size(159, 27);
            this.TableLayoutPanel1.TabIndex = 56;
            // 
            // Cancel_Button
            // 
            this.Cancel_Button.Anchor = global::System.Windows.Forms.AnchorStyles.None;
            this.Cancel_Button.DialogResult = global::System.Windows.Forms.DialogResult.Cancel;
            this.Cancel_Button.Location = new global::System.Drawing.Point(109, 3);
            this.Cancel_Button.Name = "Cancel_Button";
            this.Cancel_Button.Size = new global::System.Drawing.Size(47, 21);
            this.Cancel_Button.TabIndex = 1;
            this.Cancel_Button.Text = "取消";
            // 
            // OK_Button
            // 
            this.OK_Button.Anchor = global::System.Windows.Forms.AnchorStyles.None;
            this.OK_Button.Location = new global::System.Drawing.Point(56, 3);
            this.OK_Button.Name = "OK_Button";
            this.OK_Button.Size = new global::System.Drawing.Size(46, 21);
            this.OK_Button.TabIndex = 0;
            this.OK_Button.Text = "确定";
            // 
            // 默认Button
            // 
            this.默认Button.Anchor = global::System.Windows.Forms.AnchorStyles.None;
            this.默认Button.Location = new global::System.Drawing.Point(3, 3);
            this.默认Button.Name = "默认Button";
            this.默认Button.Size = new global::System.Drawing.Size(46, 21);
            this.默认Button.TabIndex = 0;
            this.默认Button.Text = "默认";
            // 
            // TableLayoutPanel3
            // 
            this.TableLayoutPanel3.CellBorderStyle = global::System.Windows.Forms.TableLayoutPanelCellBorderStyle.Single;
            this.TableLayoutPanel3.ColumnCount = 4;
            this.TableLayoutPanel3.ColumnStyles.Add(new global::System.Windows.Forms.ColumnStyle(global::System.Windows.Forms.SizeType.Absolute, 33F));
            this.TableLayoutPanel3.ColumnStyles.Add(new global::System.Windows.Forms.ColumnStyle(global::System.Windows.Forms.SizeType.Absolute, 311F));
            this.TableLayoutPanel3.ColumnStyles.Add(new global::System.Windows.Forms.ColumnStyle(global::System.Windows.Forms.SizeType.Absolute, 155F));
            this.TableLayoutPanel3.ColumnStyles.Add(new global::System.Windows.Forms.ColumnStyle(global::System.Windows.Forms.SizeType.Absolute, 111F));
            this.TableLayoutPanel3.Controls.Add(this.格式板_修复特殊符号1CheckBox, 0, 1);
            this.TableLayoutPanel3.Controls.Add(this.格式板_修复特殊符号1ASCWTextBox, 1, 1);
            this.TableLayoutPanel3.Controls.Add(this.格式板_修复特殊符号1例子TextBox, 2, 1);
            this.TableLayoutPanel3.Controls.Add(this.Label2, 2, 0);
            this.TableLayoutPanel3.Controls.Add(this.Label1, 1, 0);
            this.TableLayoutPanel3.Controls.Add(this.格式板_修复特殊符号1字体ComboBox, 3, 1);
            this.TableLayoutPanel3.Controls.Add(this.Label32, 3, 0);
            this.TableLayoutPanel3.Controls.Add(this.格式板_修复特殊符号2ASCWTextBox, 1, 2);
            this.TableLayoutPanel3.Controls.Add(this.格式板_修复特殊符号3ASCWTextBox, 1, 3);
            this.TableLayoutPanel3.Controls.Add(this.格式板_修复特殊符号4ASCWTextBox, 1, 4);
            this.TableLayoutPanel3.Controls.Add(this.格式板_修复特殊符号2CheckBox, 0, 2);
            this.TableLayoutPanel3.Controls.Add(this.格式板_修复特殊符号3CheckBox, 0, 3);
            this.TableLayoutPanel3.Controls.Add(this.格式板_修复特殊符号4CheckBox, 0, 4);
            this.TableLayoutPanel3.Controls.Add(this.格式板_修复特殊符号5CheckBox, 0, 5);
            this.TableLayoutPanel3.Controls.Add(this.格式板_修复特殊符号5ASCWTextBox, 1, 5);
            this.TableLayoutPanel3.Controls.Add(this.格式板_修复特殊符号2例子TextBox, 2, 2);
            this.TableLayoutPanel3.Controls.Add(this.格式板_修复特殊符号3例子TextBox, 2, 3);
            this.TableLayoutPanel3.Controls.Add(this.格式板_修复特殊符号4例子TextBox, 2, 4);
            this.TableLayoutPanel3.Controls.Add(this.格式板_修复特殊符号5例子TextBox, 2, 5);
            this.TableLayoutPanel3.Controls.Add(this.格式板_修复特殊符号2字体ComboBox, 3, 2);
            this.TableLayoutPanel3.Controls.Add(this.格式板_修复特殊符号3字体ComboBox, 3, 3);
            this.TableLayoutPanel3.Controls.Add(this.格式板_修复特殊符号4字体ComboBox, 3, 4);
            this.TableLayoutPanel3.Controls.Add(this.格式板_修复特殊符号5字体ComboBox, 3, 5);
            this.TableLayoutPanel3.Controls.Add(this.格式板_修复特殊符号西文CheckBox, 2, 6);
            this.TableLayoutPanel3.Controls.Add(this.格式板_修复特殊符号中文CheckBox, 2, 7);
            this.TableLayoutPanel3.Controls.Add(this.格式板_修复特殊符号西文字体ComboBox, 3, 6);
            this.TableLayoutPanel3.Controls.Add(this.格式板_修复特殊符号中文字体ComboBox, 3, 7);
            this.TableLayoutPanel3.Location = new global::System.Drawing.Point(0, 106);
            this.TableLayoutPanel3.Name = "TableLayoutPanel3";
            this.TableLayoutPanel3.RowCount = 8;
            this.TableLayoutPanel3.RowStyles.Add(new global::System.Windows.Forms.RowStyle(global::System.Windows.Forms.SizeType.Absolute, 22F));
            this.TableLayoutPanel3.RowStyles.Add(new global::System.Windows.Forms.RowStyle(global::System.Windows.Forms.SizeType.Absolute, 31F));
            this.TableLayoutPanel3.RowStyles.Add(new global::System.Windows.Forms.RowStyle(global::System.Windows.Forms.SizeType.Absolute, 25F));
            this.TableLayoutPanel3.RowStyles.Add(new global::System.Windows.Forms.RowStyle(global::System.Windows.Forms.SizeType.Absolute, 28F));
            this.TableLayoutPanel3.RowStyles.Add(new global::System.Windows.Forms.RowStyle(global::System.Windows.Forms.SizeType.Absolute, 28F));
            this.TableLayoutPanel3.RowStyles.Add(new global::System.Windows.Forms.RowStyle(global::System.Windows.Forms.SizeType.Absolute, 28F));
            this.TableLayoutPanel3.RowStyles.Add(new global::System.Windows.Forms.RowStyle(global::System.Windows.Forms.SizeType.Absolute, 28F));
            this.TableLayoutPanel3.RowStyles.Add(new global::System.Windows.Forms.RowStyle(global::System.Windows.Forms.SizeType.Absolute, 20F));
            this.TableLayoutPanel3.Size = new global::System.Drawing.Size(613, 229);
            this.TableLayoutPanel3.TabIndex = 62;
            // 
            // 格式板_修复特殊符号1CheckBox
            // 
            this.格式板_修复特殊符号1CheckBox.AutoSize = true;
            this.格式板_修复特殊符号1CheckBox.Checked = true;
            this.格式板_修复特殊符号1CheckBox.CheckState = global::System.Windows.Forms.CheckState.Checked;
            this.格式板_修复特殊符号1CheckBox.Location = new global::System.Drawing.Point(4, 27);
            this.格式板_修复特殊符号1CheckBox.Name = "格式板_修复特殊符号1CheckBox";
            this.格式板_修复特殊符号1CheckBox.Size = new global::System.Drawing.Size(27, 16);
            this.格式板_修复特殊符号1CheckBox.TabIndex = 63;
            this.格式板_修复特殊符号1CheckBox.Text = "替";
            this.格式板_修复特殊符号1CheckBox.UseVisualStyleBackColor = true;
            // 
            // 格式板_修复特殊符号1ASCWTextBox
            // 
            this.格式板_修复特殊符号1ASCWTextBox.Location = new global::System.Drawing.Point(38, 27);
            this.格式板_修复特殊符号1ASCWTextBox.Name = "格式板_修复特殊符号1ASCWTextBox";
            this.格式板_修复特殊符号1ASCWTextBox.Size = new global::System.Drawing.Size(305, 21);
            this.格式板_修复特殊符号1ASCWTextBox.TabIndex = 63;
            this.格式板_修复特殊符号1ASCWTextBox.Text = "98C42 9E43 98C5 9E41 98C7 9E3A 98C9 9E3D 98CA 9E3B 98CF 9E3E 98D1 9E3C 98D2 9E36 9" +
                "8D3 9E45 98DD 9E37 98E3 F261 ";
            // 
            // 格式板_修复特殊符号1例子TextBox
            // 
            this.格式板_修复特殊符号1例子TextBox.BackColor = global::System.Drawing.SystemColors.Control;
            this.格式板_修复特殊符号1例子TextBox.BorderStyle = global::System.Windows.Forms.BorderStyle.FixedSingle;
            this.格式板_修复特殊符号1例子TextBox.Location = new global::System.Drawing.Point(350, 27);
            this.格式板_修复特殊符号1例子TextBox.Name = "格式板_修复特殊符号1例子TextBox";
            this.格式板_修复特殊符号1例子TextBox.ReadOnly = true;
            this.格式板_修复特殊符号1例子TextBox.Size = new global::System.Drawing.Size(149, 21);
            this.格式板_修复特殊符号1例子TextBox.TabIndex = 4;
            // 
            // Label2
            // 
            this.Label2.AutoSize = true;
            this.Label2.Location = new global::System.Drawing.Point(350, 4);
            this.Label2.Margin = new global::System.Windows.Forms.Padding(3, 3, 3, 0);
            this.Label2.Name = "Label2";
            this.Label2.Size = new global::System.Drawing.Size(113, 12);
            this.Label2.TabIndex = 49;
            this.Label2.Text = "替换成该Unicode码";
            // 
            // Label1
            // 
            this.Label1.AutoSize = true;
            this.Label1.Location = new global::System.Drawing.Point(38, 4);
            this.Label1.Margin = new global::System.Windows.Forms.Padding(3, 3, 3, 0);
            this.Label1.Name = "Label1";
            this.Label1.Size = new global::System.Drawing.Size(197, 12);
            this.Label1.TabIndex = 49;
            this.Label1.Text = "把文章中含有这些ASCW码的文字";
            // 
            // 格式板_修复特殊符号1字体ComboBox
            // 
            this.格式板_修复特殊符号1字体ComboBox.DropDownStyle = global::System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.格式板_修复特殊符号1字体ComboBox.FormattingEnabled = true;
            this.格式板_修复特殊符号1字体ComboBox.Location = new global::System.Drawing.Point(506, 27);
            this.格式板_修复特殊符号1字体ComboBox.Name = "格式板_修复特殊符号1字体ComboBox";
            this.格式板_修复特殊符号1字体ComboBox.Size = new global::System.Drawing.Size(102, 20);
            this.格式板_修复特殊符号1字体ComboBox.TabIndex = 63;
            // 
            // Label32
            // 
            this.Label32.AutoSize = true;
            this.Label32.Location = new global::System.Drawing.Point(506, 4);
            this.Label32.Margin = new global::System.Windows.Forms.Padding(3, 3, 3, 0);
            this.Label32.Name = "Label32";
            this.Label32.Size = new global::System.Drawing.Size(65, 12);
            this.Label32.TabIndex = 49;
            this.Label32.Text = "使用的字体";
            // 
            // 格式板_修复特殊符号2ASCWTextBox
            // 
            this.格式板_修复特殊符号2ASCWTextBox.Location = new global::System.Drawing.Point(38, 59);
            this.格式板_修复特殊符号2ASCWTextBox.Name = "格式板_修复特殊符号2ASCWTextBox";
            this.格式板_修复特殊符号2ASCWTextBox.Size = new global::System.Drawing.Size(305, 21);
            this.格式板_修复特殊符号2ASCWTextBox.TabIndex = 63;
            this.格式板_修复特殊符号2ASCWTextBox.Text = "9871 9E33";
            // 
            // 格式板_修复特殊符号3ASCWTextBox
            // 
            this.格式板_修复特殊符号3ASCWTextBox.Location = new global::System.Drawing.Point(38, 85);
            this.格式板_修复特殊符号3ASCWTextBox.Name = "格式板_修复特殊符号3ASCWTextBox";
            this.格式板_修复特殊符号3ASCWTextBox.Size = new global::System.Drawing.Size(305, 21);
            this.格式板_修复特殊符号3ASCWTextBox.TabIndex = 63;
            this.格式板_修复特殊符号3ASCWTextBox.Text = "98C8 9E48";
            // 
            // 格式板_修复特殊符号4ASCWTextBox
            // 
            this.格式板_修复特殊符号4ASCWTextBox.Location = new global::System.Drawing.Point(38, 114);
            this.格式板_修复特殊符号4ASCWTextBox.Name = "格式板_修复特殊符号4ASCWTextBox";
            this.格式板_修复特殊符号4ASCWTextBox.Size = new global::System.Drawing.Size(305, 21);
            this.格式板_修复特殊符号4ASCWTextBox.TabIndex = 63;
            this.格式板_修复特殊符号4ASCWTextBox.Text = "9756 9E58";
            // 
            // 格式板_修复特殊符号2CheckBox
            // 
            this.格式板_修复特殊符号2CheckBox.AutoSize = true;
            this.格式板_修复特殊符号2CheckBox.Checked = true;
            this.格式板_修复特殊符号2CheckBox.CheckState = global::System.Windows.Forms.CheckState.Checked;
            this.格式板_修复特殊符号2CheckBox.Location = new global::System.Drawing.Point(4, 59);
            this.格式板_修复特殊符号2CheckBox.Name = "格式板_修复特殊符号2CheckBox";
            this.格式板_修复特殊符号2CheckBox.Size = new global::System.Drawing.Size(27, 16);
            this.格式板_修复特殊符号2CheckBox.TabIndex = 63;
            this.格式板_修复特殊符号2CheckBox.Text = "替";
            this.格式板_修复特殊符号2CheckBox.UseVisualStyleBackColor = true;
            // 
            // 格式板_修复特殊符号3CheckBox
            // 
            this.格式板_修复特殊符号3CheckBox.AutoSize = true;
            this.格式板_修复特殊符号3CheckBox.Checked = true;
            this.格式板_修复特殊符号3CheckBox.CheckState = global::System.Windows.Forms.CheckState.Checked;
            this.格式板_修复特殊符号3CheckBox.Location = new global::System.Drawing.Point(4, 85);
            this.格式板_修复特殊符号3CheckBox.Name = "格式板_修复特殊符号3CheckBox";
            this.格式板_修复特殊符号3CheckBox.Size = new global::System.Drawing.Size(27, 16);
            this.格式板_修复特殊符号3CheckBox.TabIndex = 63;
            this.格式板_修复特殊符号3CheckBox.Text = "替";
            this.格式板_修复特殊符号3CheckBox.UseVisualStyleBackColor = true;
            // 
            // 格式板_修复特殊符号4CheckBox
            // 
            this.格式板_修复特殊符号4CheckBox.AutoSize = true;
            this.格式板_修复特殊符号4CheckBox.Location = new global::System.Drawing.Point(4, 114);
            this.格式板_修复特殊符号4CheckBox.Name = "格式板_修复特殊符号4CheckBox";
            this.格式板_修复特殊符号4CheckBox.Size = new global::System.Drawing.Size(27, 16);
            this.格式板_修复特殊符号4CheckBox.TabIndex = 63;
            this.格式板_修复特殊符号4CheckBox.Text = "替";
            this.格式板_修复特殊符号4CheckBox.UseVisualStyleBackColor = true;
            // 
            // 格式板_修复特殊符号5CheckBox
            // 
            this.格式板_修复特殊符号5CheckBox.AutoSize = true;
            this.格式板_修复特殊符号5CheckBox.Location = new global::System.Drawing.Point(4, 143);
            this.格式板_修复特殊符号5CheckBox.Name = "格式板_修复特殊符号5CheckBox";
            this.格式板_修复特殊符号5CheckBox.Size = new global::System.Drawing.Size(27, 16);
            this.格式板_修复特殊符号5CheckBox.TabIndex = 63;
            this.格式板_修复特殊符号5CheckBox.Text = "替";
            this.格式板_修复特殊符号5CheckBox.UseVisualStyleBackColor = true;
            // 
            // 格式板_修复特殊符号5ASCWTextBox
            // 
            this.格式板_修复特殊符号5ASCWTextBox.Location = new global::System.Drawing.Point(38, 143);
            this.格式板_修复特殊符号5ASCWTextBox.Name = "格式板_修复特殊符号5ASCWTextBox";
            this.格式板_修复特殊符号5ASCWTextBox.Size = new global::System.Drawing.Size(305, 21);
            this.格式板_修复特殊符号5ASCWTextBox.TabIndex = 63;
            // 
            // 格式板_修复特殊符号2例子TextBox
            // 
            this.格式板_修复特殊符号2例子TextBox.BackColor = global::System.Drawing.SystemColors.Control;
            this.格式板_修复特殊符号2例子TextBox.BorderStyle = global::System.Windows.Forms.BorderStyle.FixedSingle;
            this.格式板_修复特殊符号2例子TextBox.Location = new global::System.Drawing.Point(350, 59);
            this.格式板_修复特殊符号2例子TextBox.Name = "格式板_修复特殊符号2例子TextBox";
            this.格式板_修复特殊符号2例子TextBox.ReadOnly = true;
            this.格式板_修复特殊符号2例子TextBox.Size = new global::System.Drawing.Size(149, 21);
            this.格式板_修复特殊符号2例子TextBox.TabIndex = 4;
            // 
            // 格式板_修复特殊符号3例子TextBox
            // 
            this.格式板_修复特殊符号3例子TextBox.BackColor = global::System.Drawing.SystemColors.Control;
            this.格式板_修复特殊符号3例子TextBox.BorderStyle = global::System.Windows.Forms.BorderStyle.FixedSingle;
            this.格式板_修复特殊符号3例子TextBox.Location = new global::System.Drawing.Point(350, 85);
            this.格式板_修复特殊符号3例子TextBox.Name = "格式板_修复特殊符号3例子TextBox";
            this.格式板_修复特殊符号3例子TextBox.ReadOnly = true;
            this.格式板_修复特殊符号3例子TextBox.Size = new global::System.Drawing.Size(149, 21);
            this.格式板_修复特殊符号3例子TextBox.TabIndex = 4;
            // 
            // 格式板_修复特殊符号4例子TextBox
            // 
            this.格式板_修复特殊符号4例子TextBox.BackColor = global::System.Drawing.SystemColors.Control;
            this.格式板_修复特殊符号4例子TextBox.BorderStyle = global::System.Windows.Forms.BorderStyle.FixedSingle;
            this.格式板_修复特殊符号4例子TextBox.Location = new global::System.Drawing.Point(350, 114);
            this.格式板_修复特殊符号4例子TextBox.Name = "格式板_修复特殊符号4例子TextBox";
            this.格式板_修复特殊符号4例子TextBox.ReadOnly = true;
            this.格式板_修复特殊符号4例子TextBox.Size = new global::System.Drawing.Size(149, 21);
            this.格式板_修复特殊符号4例子TextBox.TabIndex = 4;
            // 
            // 格式板_修复特殊符号5例子TextBox
            // 
            this.格式板_修复特殊符号5例子TextBox.BackColor = global::System.Drawing.SystemColors.Control;
            this.格式板_修复特殊符号5例子TextBox.BorderStyle = global::System.Windows.Forms.BorderStyle.FixedSingle;
            this.格式板_修复特殊符号5例子TextBox.Location = new global::System.Drawing.Point(350, 143);
            this.格式板_修复特殊符号5例子TextBox.Name = "格式板_修复特殊符号5例子TextBox";
            this.格式板_修复特殊符号5例子TextBox.ReadOnly = true;
            this.格式板_修复特殊符号5例子TextBox.Size = new global::System.Drawing.Size(149, 21);
            this.格式板_修复特殊符号5例子TextBox.TabIndex = 4;
            // 
            // 格式板_修复特殊符号2字体ComboBox
            // 
            this.格式板_修复特殊符号2字体ComboBox.DropDownStyle = global::System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.格式板_修复特殊符号2字体ComboBox.FormattingEnabled = true;
            this.格式板_修复特殊符号2字体ComboBox.Location = new global::System.Drawing.Point(506, 59);
            this.格式板_修复特殊符号2字体ComboBox.Name = "格式板_修复特殊符号2字体ComboBox";
            this.格式板_修复特殊符号2字体ComboBox.Size = new global::System.Drawing.Size(102, 20);
            this.格式板_修复特殊符号2字体ComboBox.TabIndex = 63;
            // 
            // 格式板_修复特殊符号3字体ComboBox
            // 
            this.格式板_修复特殊符号3字体ComboBox.DropDownStyle = global::System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.格式板_修复特殊符号3字体ComboBox.FormattingEnabled = true;
            this.格式板_修复特殊符号3字体ComboBox.Location = new global::System.Drawing.Point(506, 85);
            this.格式板_修复特殊符号3字体ComboBox.Name = "格式板_修复特殊符号3字体ComboBox";
            this.格式板_修复特殊符号3字体ComboBox.Size = new global::System.Drawing.Size(102, 20);
            this.格式板_修复特殊符号3字体ComboBox.TabIndex = 63;
            // 
            // 格式板_修复特殊符号4字体ComboBox
            // 
            this.格式板_修复特殊符号4字体ComboBox.DropDownStyle = global::System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.格式板_修复特殊符号4字体ComboBox.FormattingEnabled = true;
            this.格式板_修复特殊符号4字体ComboBox.Location = new global::System.Drawing.Point(506, 114);
            this.格式板_修复特殊符号4字体ComboBox.Name = "格式板_修复特殊符号4字体ComboBox";
            this.格式板_修复特殊符号4字体ComboBox.Size = new global::System.Drawing.Size(102, 20);
            this.格式板_修复特殊符号4字体ComboBox.TabIndex = 63;
            // 
            // 格式板_修复特殊符号5字体ComboBox
            // 
            this.格式板_修复特殊符号5字体ComboBox.DropDownStyle = global::System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.格式板_修复特殊符号5字体ComboBox.FormattingEnabled = true;
            this.格式板_修复特殊符号5字体ComboBox.Location = new global::System.Drawing.Point(506, 143);
            this.格式板_修复特殊符号5字体ComboBox.Name = "格式板_修复特殊符号5字体ComboBox";
            this.格式板_修复特殊符号5字体ComboBox.Size = new global::System.Drawing.Size(102, 20);
            this.格式板_修复特殊符号5字体ComboBox.TabIndex = 63;
            // 
            // 格式板_修复特殊符号西文CheckBox
            // 
            this.格式板_修复特殊符号西文CheckBox.AutoSize = true;
            this.格式板_修复特殊符号西文CheckBox.Location = new global::System.Drawing.Point(350, 172);
            this.格式板_修复特殊符号西文CheckBox.Name = "格式板_修复特殊符号西文CheckBox";
            this.格式板_修复特殊符号西文CheckBox.Size = new global::System.Drawing.Size(72, 16);
            this.格式板_修复特殊符号西文CheckBox.TabIndex = 63;
            this.格式板_修复特殊符号西文CheckBox.Text = "西文修复";
            this.提示_ToolTip.SetToolTip(this.格式板_修复特殊符号西文CheckBox, "把文档内的“fl”修复成“fl”、“fi”修复成“fi”之类；");
            this.格式板_修复特殊符号西文CheckBox.UseVisualStyleBackColor = true;
            // 
            // 格式板_修复特殊符号中文CheckBox
            // 
            this.格式板_修复特殊符号中文CheckBox.AutoSize = true;
            this.格式板_修复特殊符号中文CheckBox.Location = new global::System.Drawing.Point(350, 201);
            this.格式板_修复特殊符号中文CheckBox.Name = "格式板_修复特殊符号中文CheckBox";
            this.格式板_修复特殊符号中文CheckBox.Size = new global::System.Drawing.Size(72, 16);
            this.格式板_修复特殊符号中文CheckBox.TabIndex = 63;
            this.格式板_修复特殊符号中文CheckBox.Text = "中文修复";
            this.提示_ToolTip.SetToolTip(this.格式板_修复特殊符号中文CheckBox, "把中文中用到的一些标点符号进行修复和替换;\r\n例：把全角感叹号替换为半角感叹号、把”“替换为“”");
            this.格式板_修复特殊符号中文CheckBox.UseVisualStyleBackColor = true;
            // 
            // 格式板_修复特殊符号西文字体ComboBox
            // 
            this.格式板_修复特殊符号西文字体ComboBox.DropDownStyle = global::System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.格式板_修复特殊符号西文字体ComboBox.FormattingEnabled = true;
            this.格式板_修复特殊符号西文字体ComboBox.Location = new global::System.Drawing.Point(506, 172);
            this.格式板_修复特殊符号西文字体ComboBox.Name = "格式板_修复特殊符号西文字体ComboBox";
            this.格式板_修复特殊符号西文字体ComboBox.Size = new global::System.Drawing.Size(102, 20);
            this.格式板_修复特殊符号西文字体ComboBox.TabIndex = 63;
            // 
            // 格式板_修复特殊符号中文字体ComboBox
            // 
            this.格式板_修复特殊符号中文字体ComboBox.DropDownStyle = global::System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.格式板_修复特殊符号中文字体ComboBox.FormattingEnabled = true;
            this.格式板_修复特殊符号中文字体ComboBox.Location = new global::System.Drawing.Point(506, 201);
            this.格式板_修复特殊符号中文字体ComboBox.Name = "格式板_修复特殊符号中文字体ComboBox";
            this.格式板_修复特殊符号中文字体ComboBox.Size = new global::System.Drawing.Size(102, 20);
            this.格式板_修复特殊符号中文字体ComboBox.TabIndex = 63;
            // 
            // 格式板_修复特殊符号
            // 
            this.AutoScaleDimensions = new global::System.Drawing.SizeF(6F, 12F);
            this.AutoScaleMode = global::System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new global::System.Drawing.Size(616, 393);
            this.Controls.Add(this.TableLayoutPanel3);
            this.Controls.Add(this.TableLayoutPanel1);
            this.Controls.Add(this.TableLayoutPanel2);
            this.FormBorderStyle = global::System.Windows.Forms.FormBorderStyle.FixedDialog;
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "格式板_修复特殊符号";
            this.ShowInTaskbar = false;
            this.StartPosition = global::System.Windows.Forms.FormStartPosition.CenterParent;
            this.Text = "格式板_修复特殊符号";
            this.TopMost = true;
            this.TableLayoutPanel2.ResumeLayout(false);
            this.TableLayoutPanel2.PerformLayout();
            ((global::System.ComponentModel.ISupportInitialize)this.PictureBox1).EndInit();
            this.TableLayoutPanel1.ResumeLayout(false);
            this.TableLayoutPanel3.ResumeLayout(false);
            this.TableLayoutPanel3.PerformLayout();
            this.ResumeLayout(false);

        }
		private void Fre_Load(System.Object sender, System.EventArgs e)
		{
            // Adds to the form whatever control addline returns for this form and the value 100;
            // this happens before any setting is read.
            this.Controls.Add(WdFlySet.Win32Api.addline(this, 100));
            //初始化配置
            TelvaNix.My.MySettings mySettings = TelvaNix.My.MySettingsProperty.Settings;
            //字体初始化
            System.Drawing.Text.InstalledFontCollection fonts = new System.Drawing.Text.InstalledFontCollection();
            // Check states are restored first, and none of these boxes has a change handler in
            // this form, so the order relative to the font lists does not matter.
            格式板_修复特殊符号1CheckBox.Checked = mySettings.VS_格式板_修复特殊符号1;
            格式板_修复特殊符号2CheckBox.Checked = mySettings.VS_格式板_修复特殊符号2;
            格式板_修复特殊符号3CheckBox.Checked = mySettings.VS_格式板_修复特殊符号3;
            格式板_修复特殊符号4CheckBox.Checked = mySettings.VS_格式板_修复特殊符号4;
            格式板_修复特殊符号5CheckBox.Checked = mySettings.VS_格式板_修复特殊符号5;

            格式板_修复特殊符号西文CheckBox.Checked = mySettings.VS_格式板_修复特殊符号西文;
            格式板_修复特殊符号中文CheckBox.Checked = mySettings.VS_格式板_修复特殊符号中文;

            // Binding the installed families with DisplayMember "Name" makes each item show its
            // family name. Because the list is DropDownList, assigning Text afterwards selects the
            // item with that name; a saved name that is not installed leaves the default selection
            // in place.
            格式板_修复特殊符号1字体ComboBox.DataSource = fonts.Families;
            格式板_修复特殊符号1字体ComboBox.DisplayMember = "Name";
            格式板_修复特殊符号1字体ComboBox.Text = mySettings.VS_格式板_修复特殊符号1字体;

            格式板_修复特殊符号2字体ComboBox.DataSource = fonts.Families;
            格式板_修复特殊符号2字体ComboBox.DisplayMember = "Name";
            格式板_修复特殊符号2字体ComboBox.Text = mySettings.VS_格式板_修复特殊符号2字体;

            格式板_修复特殊符号3字体ComboBox.DataSource = fonts.Families;
            格式板_修复特殊符号3字体ComboBox.DisplayMember = "Name";
            格式板_修复特殊符号3字体ComboBox.Text = mySettings.VS_格式板_修复特殊符号3字体;

            格式板_修复特殊符号4字体ComboBox.DataSource = fonts.Families;
            格式板_修复特殊符号4字体ComboBox.DisplayMember = "Name";
            格式板_修复特殊符号4字体ComboBox.Text = mySettings.VS_格式板_修复特殊符号4字体;

            格式板_修复特殊符号5字体ComboBox.DataSource = fonts.Families;
            格式板_修复特殊符号5字体ComboBox.DisplayMember = "Name";
            格式板_修复特殊符号5字体ComboBox.Text = mySettings.VS_格式板_修复特殊符号5字体;

            格式板_修复特殊符号西文字体ComboBox.DataSource = fonts.Families;
            格式板_修复特殊符号西文字体ComboBox.DisplayMember = "Name";
            格式板_修复特殊符号西文字体ComboBox.Text = mySettings.VS_格式板_修复特殊符号西文字体;

            格式板_修复特殊符号中文字体ComboBox.DataSource = fonts.Families;
            格式板_修复特殊符号中文字体ComboBox.DisplayMember = "Name";
            格式板_修复特殊符号中文字体ComboBox.Text = mySettings.VS_格式板_修复特殊符号中文字体;

            // The code boxes are filled after the font lists so the Exam calls below see both the
            // saved codes and the selected font names.
            格式板_修复特殊符号1ASCWTextBox.Text = mySettings.VS_格式板_修复特殊符号1ASCW;
            格式板_修复特殊符号2ASCWTextBox.Text = mySettings.VS_格式板_修复特殊符号2ASCW;
            格式板_修复特殊符号3ASCWTextBox.Text = mySettings.VS_格式板_修复特殊符号3ASCW;
            格式板_修复特殊符号4ASCWTextBox.Text = mySettings.VS_格式板_修复特殊符号4ASCW;
            格式板_修复特殊符号5ASCWTextBox.Text = mySettings.VS_格式板_修复特殊符号5ASCW;

            // Each call rebuilds one row's preview; the ref arguments pass the form's own text
            // boxes, so Exam writes straight into the visible controls.
            Exam(ref 格式板_修复特殊符号1ASCWTextBox, ref 格式板_修复特殊符号1例子TextBox, 格式板_修复特殊符号1字体ComboBox.Text);
            Exam(ref 格式板_修复特殊符号2ASCWTextBox, ref 格式板_修复特殊符号2例子TextBox, 格式板_修复特殊符号2字体ComboBox.Text);
            Exam(ref 格式板_修复特殊符号3ASCWTextBox, ref 格式板_修复特殊符号3例子TextBox, 格式板_修复特殊符号3字体ComboBox.Text);
            Exam(ref 格式板_修复特殊符号4ASCWTextBox, ref 格式板_修复特殊符号4例子TextBox, 格式板_修复特殊符号4字体ComboBox.Text);
            Exam(ref 格式板_修复特殊符号5ASCWTextBox, ref 格式板_修复特殊符号5例子TextBox, 格式板_修复特殊符号5字体ComboBox.Text);
            // This only clears the local variable; the shared settings object stays alive and is
            // fetched again in OK_Button_Click.
            mySettings = null;
        }
        /// <summary>
        /// Builds the preview by converting every decimal token in ascwTb to a character. For
        /// example, "65 66" splits into "65" and "66", and ChrW turns them into "AB". Tokens that
        /// IsNumeric rejects, such as ones containing letters, are skipped without a message.
        /// </summary>
        private void Exam(ref TextBox ascwTb, ref TextBox txtTb, string fontName)
        {
            try
            {
                // Full-width spaces become half-width and each double space becomes a single one
                // in one pass, so three spaces in a row still leave an empty token after Split.
                string tmp = ascwTb.Text.Trim().Replace("　", " ").Replace("  ", " ").Replace("　", " ");//区分全角与半角空格
                string[] a = tmp.Split(' ');
                // UBound returns the last index, so a split result of 3 tokens gives n = 2, and
                // the array below holds n + 1 = 3 slots.
                int n = Information.UBound(a, 1);
                // The preview is cleared before the loop, so if a conversion throws midway, the
                // box keeps only the characters appended before the failing token.
                txtTb.Text = "";
                int[] b = new int[n + 1];
                for (int i = 0; i <= Information.UBound(a, 1); i++)
                {
                    // An empty code box yields a single empty token, which is not numeric, so the
                    // preview stays empty but the font below is still applied.
                    if (Information.IsNumeric(a[i]))
                    {
                        b[i] = Conversions.ToInteger(a[i]);
                        txtTb.Text = txtTb.Text + Conversions.ToString(Strings.ChrW(Conversions.ToInteger(a[i])));
                    }
                    else
                        b[i] = 0;
                } // i
                // The Font type converter parses "name;size", so appending ";16" requests the
                // chosen family at size 16.
                System.ComponentModel.TypeConverter fc = System.ComponentModel.TypeDescriptor.GetConverter(typeof(Font));//得到当前选择的字体
                txtTb.Font = (Font)fc.ConvertFromString(fontName + ";16");
            }
            catch (Exception ex)
            {
                // Any failure, whether a number out of character range or an unparsable font
                // string, is shown in a system-modal message box instead of stopping the load.
                Interaction.MsgBox(ex.Message, MsgBoxStyle.SystemModal);
            }
        }
        /// <summary>
        /// Changes only the font of the row 1 preview; the preview text is rebuilt only by Exam
        /// during load.
        /// </summary>
        private void _1Select_Changed(System.Object sender, System.EventArgs e)
        {
            System.ComponentModel.TypeConverter fw = System.ComponentModel.TypeDescriptor.GetConverter(typeof(Font));
            格式板_修复特殊符号1例子TextBox.Font = (Font)fw.ConvertFromString(格式板_修复特殊符号1字体ComboBox.Text + ";16");
        }
        private void _2Select_Changed(object sender, System.EventArgs e)
        {
            System.ComponentModel.TypeConverter fw = System.ComponentModel.TypeDescriptor.GetConverter(typeof(Font));
            格式板_修复特殊符号2例子TextBox.Font = (Font)fw.ConvertFromString(格式板_修复特殊符号2字体ComboBox.Text + ";16");
        }
        private void _3Select_Changed(object sender, System.EventArgs e)
        {
            System.ComponentModel.TypeConverter fw = System.ComponentModel.TypeDescriptor.GetConverter(typeof(Font));
            格式板_修复特殊符号3例子TextBox.Font = (Font)fw.ConvertFromString(格式板_修复特殊符号3字体ComboBox.Text + ";16");
        }
        private void _4Select_Changed(object sender, System.EventArgs e)
        {
            System.ComponentModel.TypeConverter fw = System.ComponentModel.TypeDescriptor.GetConverter(typeof(Font));
            格式板_修复特殊符号4例子TextBox.Font = (Font)fw.ConvertFromString(格式板_修复特殊符号4字体ComboBox.Text + ";16");
        }
        private void _5Select_Changed(object sender, System.EventArgs e)
        {
            System.ComponentModel.TypeConverter fw = System.ComponentModel.TypeDescriptor.GetConverter(typeof(Font));
            格式板_修复特殊符号5例子TextBox.Font = (Font)fw.ConvertFromString(格式板_修复特殊符号5字体ComboBox.Text + ";16");
        }
        /// <summary>
        /// Restores the built-in defaults in the controls only; nothing is saved until OK is
        /// pressed.
        /// </summary>
        private void 默认Button_Click(System.Object sender, System.EventArgs e)
        {
            //默认
            格式板_修复特殊符号1CheckBox.Checked = true;
            // Rows 1 to 3 default to on and rows 4 and 5 to off, matching the initial check states
            // set in InitializeComponent.
            格式板_修复特殊符号2CheckBox.Checked = true;
            格式板_修复特殊符号3CheckBox.Checked = true;
            格式板_修复特殊符号4CheckBox.Checked = false;
            格式板_修复特殊符号5CheckBox.Checked = false;

            格式板_修复特殊符号西文CheckBox.Checked = false;
            格式板_修复特殊符号中文CheckBox.Checked = false;

            // Resetting the code text does not call Exam, so the previews keep their old
            // characters; only a font change reaches them, through the row change handlers.
            格式板_修复特殊符号1ASCWTextBox.Text = "98C42 9E43 98C5 9E41 98C7 9E3A 98C9 9E3D 98CA 9E3B 98CF 9E3E 98D1 9E3C 98D2 9E36 98D3 9E45 98DD 9E37 98E3 F261 ";
            格式板_修复特殊符号2ASCWTextBox.Text = "9871 9E33";
            格式板_修复特殊符号3ASCWTextBox.Text = "98C8 9E48";
            格式板_修复特殊符号4ASCWTextBox.Text = "9756 9E58";
            格式板_修复特殊符号5ASCWTextBox.Text = "";

            // Each Text assignment selects the matching installed family; if no family has that
            // name, the list keeps its current selection.
            格式板_修复特殊符号1字体ComboBox.Text = "宋体";
            格式板_修复特殊符号2字体ComboBox.Text = "黑体";
            格式板_修复特殊符号3字体ComboBox.Text = "楷体_GB2312";
            格式板_修复特殊符号4字体ComboBox.Text = "楷体_GB2312";
            格式板_修复特殊符号5字体ComboBox.Text = "微软雅黑";
            格式板_修复特殊符号西文字体ComboBox.Text = "微软雅黑";
            格式板_修复特殊符号中文字体ComboBox.Text = "华文楷体";
        }
        /// <summary>
        /// Leaves the settings object untouched, so any edits in the controls are discarded when
        /// the dialog closes.
        /// </summary>
        private void Cancel_Button_Click(System.Object sender, System.EventArgs e)
        {
            // The designer already gives this button DialogResult.Cancel, and setting it here as
            // well makes the result explicit before Close.
            DialogResult = System.Windows.Forms.DialogResult.Cancel;
            this.Close();
        }
        /// <summary>
        /// Copies every check state, font name and code string into the settings in the same
        /// grouping that Fre_Load reads them, so a saved dialog reopens unchanged.
        /// </summary>
        private void OK_Button_Click(System.Object sender, System.EventArgs e)
        {
            TelvaNix.My.MySettings mySettings = TelvaNix.My.MySettingsProperty.Settings;

            mySettings.VS_格式板_修复特殊符号1 = 格式板_修复特殊符号1CheckBox.Checked;
            mySettings.VS_格式板_修复特殊符号2 = 格式板_修复特殊符号2CheckBox.Checked;
            mySettings.VS_格式板_修复特殊符号3 = 格式板_修复特殊符号3CheckBox.Checked;
            mySettings.VS_格式板_修复特殊符号4 = 格式板_修复特殊符号4CheckBox.Checked;
            mySettings.VS_格式板_修复特殊符号5 = 格式板_修复特殊符号5CheckBox.Checked;

            mySettings.VS_格式板_修复特殊符号西文 = 格式板_修复特殊符号西文CheckBox.Checked;
            mySettings.VS_格式板_修复特殊符号中文 = 格式板_修复特殊符号中文CheckBox.Checked;

            mySettings.VS_格式板_修复特殊符号1字体 = 格式板_修复特殊符号1字体ComboBox.Text;
            mySettings.VS_格式板_修复特殊符号2字体 = 格式板_修复特殊符号2字体ComboBox.Text;
            mySettings.VS_格式板_修复特殊符号3字体 = 格式板_修复特殊符号3字体ComboBox.Text;
            mySettings.VS_格式板_修复特殊符号4字体 = 格式板_修复特殊符号4字体ComboBox.Text;
            mySettings.VS_格式板_修复特殊符号5字体 = 格式板_修复特殊符号5字体ComboBox.Text;
            mySettings.VS_格式板_修复特殊符号西文字体 = 格式板_修复特殊符号西文字体ComboBox.Text;
            mySettings.VS_格式板_修复特殊符号中文字体 = 格式板_修复特殊符号中文字体ComboBox.Text;

            // The code strings are stored exactly as typed, including extra or full-width spaces;
            // Exam normalizes them again on every load.
            mySettings.VS_格式板_修复特殊符号1ASCW = 格式板_修复特殊符号1ASCWTextBox.Text;
            mySettings.VS_格式板_修复特殊符号2ASCW = 格式板_修复特殊符号2ASCWTextBox.Text;
            mySettings.VS_格式板_修复特殊符号3ASCW = 格式板_修复特殊符号3ASCWTextBox.Text;
            mySettings.VS_格式板_修复特殊符号4ASCW = 格式板_修复特殊符号4ASCWTextBox.Text;
            mySettings.VS_格式板_修复特殊符号5ASCW = 格式板_修复特殊符号5ASCWTextBox.Text;

            // Save persists the values; without it the changes would last only while the settings
            // object stays in memory.
            mySettings.Save();
            mySettings = null;
            // The result is set after saving, so a caller that sees OK can rely on the settings
            // already being written.
            DialogResult = System.Windows.Forms.DialogResult.OK;
            this.Close();
        }
#endregion
    }
}
