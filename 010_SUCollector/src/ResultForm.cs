using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

public class ResultForm : Form
{
    #region private fields

    private System.ComponentModel.IContainer m_components;
    private System.Windows.Forms.TextBox m_bText;

    #endregion

    public ResultForm(String text)
    {
      InitializeComponent();
      m_bText.Text = text;
    }

    /// <summary>
    /// Clean up any resources being used.
    /// </summary>
    /// <param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
    protected override void Dispose(bool disposing)
    {
        if (disposing && (m_components != null))
        {
            m_components.Dispose();
        }
        base.Dispose(disposing);
    }

    /// <summary>
    /// Required method for Designer support - do not modify
    /// the contents of this method with the code editor.
    /// </summary>
    private void InitializeComponent()
    {
        this.m_bText = new System.Windows.Forms.TextBox();
        this.SuspendLayout();
        // 
        // m_bText
        // 
        this.m_bText.Anchor = ((AnchorStyles)((((AnchorStyles.Top | AnchorStyles.Bottom) 
            | AnchorStyles.Left) 
            | AnchorStyles.Right)));
        this.m_bText.Location = new System.Drawing.Point(12, 12);
        this.m_bText.Multiline = true;
        this.m_bText.Name = "m_bText";
        this.m_bText.Size = new System.Drawing.Size(753, 435);
        this.m_bText.TabIndex = 0;
        // 
        // ResultForm
        // 
        this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
        this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
        this.ClientSize = new System.Drawing.Size(777, 459);
        this.Controls.Add(this.m_bText);
        this.MinimizeBox = false;
        this.Name = "ResultForm";
        this.Text = "f";
        this.WindowState = FormWindowState.Maximized;
        this.ResumeLayout(false);
        this.PerformLayout();
    }
}
