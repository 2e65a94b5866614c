<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmStiloFilter
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    Friend WithEvents ListBoxFields As System.Windows.Forms.ListBox
    Friend WithEvents ListBoxValues As System.Windows.Forms.ListBox
    Friend WithEvents RichTextBoxSQL As System.Windows.Forms.RichTextBox
    Friend WithEvents ButtonValues As System.Windows.Forms.Button
    Friend WithEvents ButtonOK As System.Windows.Forms.Button
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
    Friend WithEvents ButtonClear As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ButtonIgual As System.Windows.Forms.Button
    Friend WithEvents btIs As System.Windows.Forms.Button
    Friend WithEvents ButtonParenteses As System.Windows.Forms.Button
    Friend WithEvents ButtonMenor As System.Windows.Forms.Button
    Friend WithEvents ButtonMaior As System.Windows.Forms.Button
    Friend WithEvents ButtonDiferente As System.Windows.Forms.Button
    Friend WithEvents ButtonMenorIgual As System.Windows.Forms.Button
    Friend WithEvents ButtonMaiorIgual As System.Windows.Forms.Button
    Friend WithEvents Buttonand As System.Windows.Forms.Button
    Friend WithEvents Buttonor As System.Windows.Forms.Button
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents TextBoxValue As System.Windows.Forms.TextBox
    Friend WithEvents btNot As System.Windows.Forms.Button
    Friend WithEvents btLike As System.Windows.Forms.Button
    Friend WithEvents btUnder As System.Windows.Forms.Button
    Friend WithEvents btNull As System.Windows.Forms.Button
    Friend WithEvents btPorCento As System.Windows.Forms.Button
    Friend WithEvents tt As System.Windows.Forms.ToolTip
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lbSelect As System.Windows.Forms.Label

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmStiloFilter))
        Me.ListBoxFields = New System.Windows.Forms.ListBox
        Me.ListBoxValues = New System.Windows.Forms.ListBox
        Me.RichTextBoxSQL = New System.Windows.Forms.RichTextBox
        Me.TextBoxValue = New System.Windows.Forms.TextBox
        Me.ButtonValues = New System.Windows.Forms.Button
        Me.ButtonOK = New System.Windows.Forms.Button
        Me.ButtonCancel = New System.Windows.Forms.Button
        Me.ButtonClear = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.btPorCento = New System.Windows.Forms.Button
        Me.btUnder = New System.Windows.Forms.Button
        Me.btNull = New System.Windows.Forms.Button
        Me.btIs = New System.Windows.Forms.Button
        Me.btNot = New System.Windows.Forms.Button
        Me.btLike = New System.Windows.Forms.Button
        Me.Buttonor = New System.Windows.Forms.Button
        Me.Buttonand = New System.Windows.Forms.Button
        Me.ButtonMaiorIgual = New System.Windows.Forms.Button
        Me.ButtonMenorIgual = New System.Windows.Forms.Button
        Me.ButtonDiferente = New System.Windows.Forms.Button
        Me.ButtonMaior = New System.Windows.Forms.Button
        Me.ButtonMenor = New System.Windows.Forms.Button
        Me.ButtonParenteses = New System.Windows.Forms.Button
        Me.ButtonIgual = New System.Windows.Forms.Button
        Me.Button9 = New System.Windows.Forms.Button
        Me.Button10 = New System.Windows.Forms.Button
        Me.tt = New System.Windows.Forms.ToolTip(Me.components)
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.lbSelect = New System.Windows.Forms.Label
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ListBoxFields
        '
        Me.ListBoxFields.Location = New System.Drawing.Point(8, 40)
        Me.ListBoxFields.Name = "ListBoxFields"
        Me.ListBoxFields.Size = New System.Drawing.Size(160, 108)
        Me.ListBoxFields.TabIndex = 1
        '
        'ListBoxValues
        '
        Me.ListBoxValues.Location = New System.Drawing.Point(304, 80)
        Me.ListBoxValues.Name = "ListBoxValues"
        Me.ListBoxValues.Size = New System.Drawing.Size(160, 69)
        Me.ListBoxValues.TabIndex = 6
        '
        'RichTextBoxSQL
        '
        Me.RichTextBoxSQL.Location = New System.Drawing.Point(8, 176)
        Me.RichTextBoxSQL.Name = "RichTextBoxSQL"
        Me.RichTextBoxSQL.Size = New System.Drawing.Size(456, 56)
        Me.RichTextBoxSQL.TabIndex = 8
        Me.RichTextBoxSQL.Text = ""
        '
        'TextBoxValue
        '
        Me.TextBoxValue.Location = New System.Drawing.Point(304, 40)
        Me.TextBoxValue.Name = "TextBoxValue"
        Me.TextBoxValue.Size = New System.Drawing.Size(160, 20)
        Me.TextBoxValue.TabIndex = 5
        Me.TextBoxValue.Text = ""
        '
        'ButtonValues
        '
        Me.ButtonValues.Location = New System.Drawing.Point(304, 8)
        Me.ButtonValues.Name = "ButtonValues"
        Me.ButtonValues.Size = New System.Drawing.Size(160, 24)
        Me.ButtonValues.TabIndex = 4
        Me.ButtonValues.Text = "Show Values"
        '
        'ButtonOK
        '
        Me.ButtonOK.Location = New System.Drawing.Point(232, 240)
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.Size = New System.Drawing.Size(72, 22)
        Me.ButtonOK.TabIndex = 10
        Me.ButtonOK.Text = "OK"
        '
        'ButtonCancel
        '
        Me.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonCancel.Location = New System.Drawing.Point(312, 240)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(72, 22)
        Me.ButtonCancel.TabIndex = 11
        Me.ButtonCancel.Text = "Cancel"
        '
        'ButtonClear
        '
        Me.ButtonClear.Location = New System.Drawing.Point(392, 240)
        Me.ButtonClear.Name = "ButtonClear"
        Me.ButtonClear.Size = New System.Drawing.Size(72, 22)
        Me.ButtonClear.TabIndex = 12
        Me.ButtonClear.Text = "Clear"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btPorCento)
        Me.GroupBox1.Controls.Add(Me.btUnder)
        Me.GroupBox1.Controls.Add(Me.btNull)
        Me.GroupBox1.Controls.Add(Me.btIs)
        Me.GroupBox1.Controls.Add(Me.btNot)
        Me.GroupBox1.Controls.Add(Me.btLike)
        Me.GroupBox1.Controls.Add(Me.Buttonor)
        Me.GroupBox1.Controls.Add(Me.Buttonand)
        Me.GroupBox1.Controls.Add(Me.ButtonMaiorIgual)
        Me.GroupBox1.Controls.Add(Me.ButtonMenorIgual)
        Me.GroupBox1.Controls.Add(Me.ButtonDiferente)
        Me.GroupBox1.Controls.Add(Me.ButtonMaior)
        Me.GroupBox1.Controls.Add(Me.ButtonMenor)
        Me.GroupBox1.Controls.Add(Me.ButtonParenteses)
        Me.GroupBox1.Controls.Add(Me.ButtonIgual)
        Me.GroupBox1.Location = New System.Drawing.Point(178, 4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(113, 144)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        '
        'btPorCento
        '
        Me.btPorCento.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btPorCento.Location = New System.Drawing.Point(72, 64)
        Me.btPorCento.Name = "btPorCento"
        Me.btPorCento.Size = New System.Drawing.Size(32, 23)
        Me.btPorCento.TabIndex = 8
        Me.btPorCento.Text = "%"
        Me.tt.SetToolTip(Me.btPorCento, "Multiple Character Wildcard")
        '
        'btUnder
        '
        Me.btUnder.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btUnder.Location = New System.Drawing.Point(40, 64)
        Me.btUnder.Name = "btUnder"
        Me.btUnder.Size = New System.Drawing.Size(32, 23)
        Me.btUnder.TabIndex = 7
        Me.btUnder.Text = "_"
        Me.tt.SetToolTip(Me.btUnder, "Single Character Wildcard")
        '
        'btNull
        '
        Me.btNull.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btNull.Location = New System.Drawing.Point(40, 112)
        Me.btNull.Name = "btNull"
        Me.btNull.Size = New System.Drawing.Size(32, 23)
        Me.btNull.TabIndex = 13
        Me.btNull.Text = "NULL"
        Me.tt.SetToolTip(Me.btNull, "NULL")
        '
        'btIs
        '
        Me.btIs.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btIs.Location = New System.Drawing.Point(72, 88)
        Me.btIs.Name = "btIs"
        Me.btIs.Size = New System.Drawing.Size(32, 23)
        Me.btIs.TabIndex = 11
        Me.btIs.Text = "IS"
        Me.tt.SetToolTip(Me.btIs, "IS")
        '
        'btNot
        '
        Me.btNot.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btNot.Location = New System.Drawing.Point(8, 112)
        Me.btNot.Name = "btNot"
        Me.btNot.Size = New System.Drawing.Size(32, 23)
        Me.btNot.TabIndex = 12
        Me.btNot.Text = "NOT"
        Me.tt.SetToolTip(Me.btNot, "NOT")
        '
        'btLike
        '
        Me.btLike.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btLike.Location = New System.Drawing.Point(72, 112)
        Me.btLike.Name = "btLike"
        Me.btLike.Size = New System.Drawing.Size(32, 23)
        Me.btLike.TabIndex = 14
        Me.btLike.Text = "LIKE"
        Me.tt.SetToolTip(Me.btLike, "LIKE")
        '
        'Buttonor
        '
        Me.Buttonor.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Buttonor.Location = New System.Drawing.Point(40, 88)
        Me.Buttonor.Name = "Buttonor"
        Me.Buttonor.Size = New System.Drawing.Size(32, 23)
        Me.Buttonor.TabIndex = 10
        Me.Buttonor.Text = "OR"
        Me.tt.SetToolTip(Me.Buttonor, "OR ")
        '
        'Buttonand
        '
        Me.Buttonand.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Buttonand.Location = New System.Drawing.Point(8, 88)
        Me.Buttonand.Name = "Buttonand"
        Me.Buttonand.Size = New System.Drawing.Size(32, 23)
        Me.Buttonand.TabIndex = 9
        Me.Buttonand.Text = "AND"
        Me.tt.SetToolTip(Me.Buttonand, "AND ")
        '
        'ButtonMaiorIgual
        '
        Me.ButtonMaiorIgual.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonMaiorIgual.Location = New System.Drawing.Point(40, 16)
        Me.ButtonMaiorIgual.Name = "ButtonMaiorIgual"
        Me.ButtonMaiorIgual.Size = New System.Drawing.Size(32, 23)
        Me.ButtonMaiorIgual.TabIndex = 1
        Me.ButtonMaiorIgual.Text = "<="
        Me.tt.SetToolTip(Me.ButtonMaiorIgual, "Less than or Equal to")
        '
        'ButtonMenorIgual
        '
        Me.ButtonMenorIgual.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonMenorIgual.Location = New System.Drawing.Point(72, 16)
        Me.ButtonMenorIgual.Name = "ButtonMenorIgual"
        Me.ButtonMenorIgual.Size = New System.Drawing.Size(32, 23)
        Me.ButtonMenorIgual.TabIndex = 2
        Me.ButtonMenorIgual.Text = ">="
        Me.tt.SetToolTip(Me.ButtonMenorIgual, "Greater than or Equal to")
        '
        'ButtonDiferente
        '
        Me.ButtonDiferente.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonDiferente.Location = New System.Drawing.Point(8, 40)
        Me.ButtonDiferente.Name = "ButtonDiferente"
        Me.ButtonDiferente.Size = New System.Drawing.Size(32, 23)
        Me.ButtonDiferente.TabIndex = 3
        Me.ButtonDiferente.Text = "<>"
        Me.tt.SetToolTip(Me.ButtonDiferente, "Not equal")
        '
        'ButtonMaior
        '
        Me.ButtonMaior.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonMaior.Location = New System.Drawing.Point(40, 40)
        Me.ButtonMaior.Name = "ButtonMaior"
        Me.ButtonMaior.Size = New System.Drawing.Size(32, 23)
        Me.ButtonMaior.TabIndex = 4
        Me.ButtonMaior.Text = "<"
        Me.tt.SetToolTip(Me.ButtonMaior, "Less than")
        '
        'ButtonMenor
        '
        Me.ButtonMenor.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonMenor.Location = New System.Drawing.Point(72, 40)
        Me.ButtonMenor.Name = "ButtonMenor"
        Me.ButtonMenor.Size = New System.Drawing.Size(32, 23)
        Me.ButtonMenor.TabIndex = 5
        Me.ButtonMenor.Text = ">"
        Me.tt.SetToolTip(Me.ButtonMenor, "Greater than")
        '
        'ButtonParenteses
        '
        Me.ButtonParenteses.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonParenteses.Location = New System.Drawing.Point(8, 64)
        Me.ButtonParenteses.Name = "ButtonParenteses"
        Me.ButtonParenteses.Size = New System.Drawing.Size(32, 23)
        Me.ButtonParenteses.TabIndex = 6
        Me.ButtonParenteses.Text = "( )"
        Me.tt.SetToolTip(Me.ButtonParenteses, "Precedence Parentheses")
        '
        'ButtonIgual
        '
        Me.ButtonIgual.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonIgual.Location = New System.Drawing.Point(8, 16)
        Me.ButtonIgual.Name = "ButtonIgual"
        Me.ButtonIgual.Size = New System.Drawing.Size(32, 23)
        Me.ButtonIgual.TabIndex = 0
        Me.ButtonIgual.Text = "="
        Me.tt.SetToolTip(Me.ButtonIgual, "Equal")
        '
        'Button9
        '
        Me.Button9.Image = CType(resources.GetObject("Button9.Image"), System.Drawing.Image)
        Me.Button9.Location = New System.Drawing.Point(64, 154)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(32, 16)
        Me.Button9.TabIndex = 2
        '
        'Button10
        '
        Me.Button10.Image = CType(resources.GetObject("Button10.Image"), System.Drawing.Image)
        Me.Button10.Location = New System.Drawing.Point(368, 154)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(32, 16)
        Me.Button10.TabIndex = 7
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(8, 12)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(50, 16)
        Me.Label4.TabIndex = 29
        Me.Label4.Text = "Field List"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(304, 64)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(54, 16)
        Me.Label5.TabIndex = 30
        Me.Label5.Text = "Value List"
        '
        'lbSelect
        '
        Me.lbSelect.Location = New System.Drawing.Point(104, 156)
        Me.lbSelect.Name = "lbSelect"
        Me.lbSelect.Size = New System.Drawing.Size(256, 14)
        Me.lbSelect.TabIndex = 31
        Me.lbSelect.Text = "Select "
        '
        'frmStiloFilter
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(474, 268)
        Me.Controls.Add(Me.TextBoxValue)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.ListBoxValues)
        Me.Controls.Add(Me.lbSelect)
        Me.Controls.Add(Me.Button10)
        Me.Controls.Add(Me.Button9)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.ButtonClear)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.ButtonOK)
        Me.Controls.Add(Me.ButtonValues)
        Me.Controls.Add(Me.RichTextBoxSQL)
        Me.Controls.Add(Me.ListBoxFields)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmStiloFilter"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Edit Query"
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
