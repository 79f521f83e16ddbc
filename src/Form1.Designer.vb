<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits JK_Bibliotekax_3_5.Form_Pusta

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.DGV_Dok = New System.Windows.Forms.DataGridView()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Button_Generuj = New System.Windows.Forms.Button()
        Me.Button_Odswiez_Dok = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.DateTimePicker2 = New System.Windows.Forms.DateTimePicker()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.DGV_Dok_ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV_Dok_Check = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DGV_Dok_DdfID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV_Dok_Bufor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV_Dok_Dokument = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV_Dok_KNT = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV_Dok_Data = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        CType(Me.DGV_Dok, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_Form_Opcje
        '
        Me._Form_Opcje.Location = New System.Drawing.Point(22, 22)
        '
        'DGV_Dok
        '
        Me.DGV_Dok.AllowUserToAddRows = False
        Me.DGV_Dok.AllowUserToDeleteRows = False
        Me.DGV_Dok.AllowUserToResizeRows = False
        Me.DGV_Dok.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.DGV_Dok.BackgroundColor = System.Drawing.SystemColors.ControlLightLight
        Me.DGV_Dok.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DGV_Dok.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle10.BackColor = System.Drawing.Color.LightSteelBlue
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle10.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.Color.Orange
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV_Dok.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle10
        Me.DGV_Dok.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV_Dok.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DGV_Dok_ID, Me.DGV_Dok_Check, Me.DGV_Dok_DdfID, Me.DGV_Dok_Bufor, Me.DGV_Dok_Dokument, Me.DGV_Dok_KNT, Me.DGV_Dok_Data})
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle14.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle14.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle14.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGV_Dok.DefaultCellStyle = DataGridViewCellStyle14
        Me.DGV_Dok.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.DGV_Dok.EnableHeadersVisualStyles = False
        Me.DGV_Dok.GridColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.DGV_Dok.Location = New System.Drawing.Point(9, 31)
        Me.DGV_Dok.Margin = New System.Windows.Forms.Padding(0)
        Me.DGV_Dok.MultiSelect = False
        Me.DGV_Dok.Name = "DGV_Dok"
        Me.DGV_Dok.ReadOnly = True
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle11.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle11.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV_Dok.RowHeadersDefaultCellStyle = DataGridViewCellStyle11
        Me.DGV_Dok.RowHeadersVisible = False
        Me.DGV_Dok.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        DataGridViewCellStyle12.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        DataGridViewCellStyle12.SelectionForeColor = System.Drawing.Color.Black
        Me.DGV_Dok.RowsDefaultCellStyle = DataGridViewCellStyle12
        Me.DGV_Dok.RowTemplate.Height = 18
        Me.DGV_Dok.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGV_Dok.Size = New System.Drawing.Size(458, 252)
        Me.DGV_Dok.TabIndex = 73
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(15, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(93, 13)
        Me.Label1.TabIndex = 74
        Me.Label1.Text = "Lista dokumentów"
        '
        'Button_Generuj
        '
        Me.Button_Generuj.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Generuj.BackgroundImage = CType(resources.GetObject("Button_Generuj.BackgroundImage"), System.Drawing.Image)
        Me.Button_Generuj.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Generuj.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.Button_Generuj.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Button_Generuj.Image = CType(resources.GetObject("Button_Generuj.Image"), System.Drawing.Image)
        Me.Button_Generuj.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_Generuj.Location = New System.Drawing.Point(298, 337)
        Me.Button_Generuj.Name = "Button_Generuj"
        Me.Button_Generuj.Size = New System.Drawing.Size(169, 44)
        Me.Button_Generuj.TabIndex = 75
        Me.Button_Generuj.Text = "Genefuj dokument" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.Button_Generuj.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_Generuj.UseVisualStyleBackColor = True
        '
        'Button_Odswiez_Dok
        '
        Me.Button_Odswiez_Dok.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button_Odswiez_Dok.BackgroundImage = CType(resources.GetObject("Button_Odswiez_Dok.BackgroundImage"), System.Drawing.Image)
        Me.Button_Odswiez_Dok.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Odswiez_Dok.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.Button_Odswiez_Dok.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Button_Odswiez_Dok.Image = CType(resources.GetObject("Button_Odswiez_Dok.Image"), System.Drawing.Image)
        Me.Button_Odswiez_Dok.Location = New System.Drawing.Point(149, 341)
        Me.Button_Odswiez_Dok.Name = "Button_Odswiez_Dok"
        Me.Button_Odswiez_Dok.Size = New System.Drawing.Size(30, 30)
        Me.Button_Odswiez_Dok.TabIndex = 79
        Me.Button_Odswiez_Dok.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_Odswiez_Dok.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(24, 357)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(19, 13)
        Me.Label5.TabIndex = 80
        Me.Label5.Text = "do"
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(24, 337)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(19, 13)
        Me.Label3.TabIndex = 79
        Me.Label3.Text = "od"
        '
        'DateTimePicker2
        '
        Me.DateTimePicker2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.DateTimePicker2.CustomFormat = "yyyy-MM-dd"
        Me.DateTimePicker2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker2.Location = New System.Drawing.Point(49, 337)
        Me.DateTimePicker2.Name = "DateTimePicker2"
        Me.DateTimePicker2.Size = New System.Drawing.Size(94, 20)
        Me.DateTimePicker2.TabIndex = 79
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.DateTimePicker1.CustomFormat = "yyyy-MM-dd"
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker1.Location = New System.Drawing.Point(49, 357)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(94, 20)
        Me.DateTimePicker1.TabIndex = 78
        '
        'DGV_Dok_ID
        '
        Me.DGV_Dok_ID.DataPropertyName = "Trn_TrnID"
        Me.DGV_Dok_ID.HeaderText = "id"
        Me.DGV_Dok_ID.Name = "DGV_Dok_ID"
        Me.DGV_Dok_ID.ReadOnly = True
        Me.DGV_Dok_ID.Visible = False
        '
        'DGV_Dok_Check
        '
        Me.DGV_Dok_Check.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DGV_Dok_Check.HeaderText = ""
        Me.DGV_Dok_Check.Name = "DGV_Dok_Check"
        Me.DGV_Dok_Check.ReadOnly = True
        Me.DGV_Dok_Check.Width = 5
        '
        'DGV_Dok_DdfID
        '
        Me.DGV_Dok_DdfID.DataPropertyName = "TrN_DDfId"
        Me.DGV_Dok_DdfID.HeaderText = "DdfID"
        Me.DGV_Dok_DdfID.Name = "DGV_Dok_DdfID"
        Me.DGV_Dok_DdfID.ReadOnly = True
        Me.DGV_Dok_DdfID.Visible = False
        '
        'DGV_Dok_Bufor
        '
        Me.DGV_Dok_Bufor.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DGV_Dok_Bufor.DataPropertyName = "Bufor"
        Me.DGV_Dok_Bufor.HeaderText = "B"
        Me.DGV_Dok_Bufor.Name = "DGV_Dok_Bufor"
        Me.DGV_Dok_Bufor.ReadOnly = True
        Me.DGV_Dok_Bufor.Width = 25
        '
        'DGV_Dok_Dokument
        '
        Me.DGV_Dok_Dokument.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DGV_Dok_Dokument.DataPropertyName = "trn_numerpelny"
        Me.DGV_Dok_Dokument.HeaderText = "Dokument"
        Me.DGV_Dok_Dokument.Name = "DGV_Dok_Dokument"
        Me.DGV_Dok_Dokument.ReadOnly = True
        '
        'DGV_Dok_KNT
        '
        Me.DGV_Dok_KNT.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DGV_Dok_KNT.DataPropertyName = "Knt_Kod"
        Me.DGV_Dok_KNT.HeaderText = "Kontrahent"
        Me.DGV_Dok_KNT.Name = "DGV_Dok_KNT"
        Me.DGV_Dok_KNT.ReadOnly = True
        Me.DGV_Dok_KNT.Width = 93
        '
        'DGV_Dok_Data
        '
        Me.DGV_Dok_Data.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DGV_Dok_Data.DataPropertyName = "TrN_DataDok"
        DataGridViewCellStyle13.Format = "d"
        DataGridViewCellStyle13.NullValue = Nothing
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGV_Dok_Data.DefaultCellStyle = DataGridViewCellStyle13
        Me.DGV_Dok_Data.HeaderText = "Data"
        Me.DGV_Dok_Data.Name = "DGV_Dok_Data"
        Me.DGV_Dok_Data.ReadOnly = True
        Me.DGV_Dok_Data.Width = 58
        '
        'ComboBox1
        '
        Me.ComboBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(114, 299)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(353, 21)
        Me.ComboBox1.TabIndex = 81
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(11, 302)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(97, 13)
        Me.Label2.TabIndex = 82
        Me.Label2.Text = "Lista kontrahentów"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(479, 422)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Button_Odswiez_Dok)
        Me.Controls.Add(Me.DGV_Dok)
        Me.Controls.Add(Me.DateTimePicker1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Button_Generuj)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.DateTimePicker2)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form1"
        Me.Text = "JK_OPT_WZ2FPF"
        Me.Controls.SetChildIndex(Me.DateTimePicker2, 0)
        Me.Controls.SetChildIndex(Me.Label1, 0)
        Me.Controls.SetChildIndex(Me.Button_Generuj, 0)
        Me.Controls.SetChildIndex(Me.Label3, 0)
        Me.Controls.SetChildIndex(Me.DateTimePicker1, 0)
        Me.Controls.SetChildIndex(Me.DGV_Dok, 0)
        Me.Controls.SetChildIndex(Me.Button_Odswiez_Dok, 0)
        Me.Controls.SetChildIndex(Me.Label5, 0)
        Me.Controls.SetChildIndex(Me.ComboBox1, 0)
        Me.Controls.SetChildIndex(Me.Label2, 0)
        CType(Me.DGV_Dok, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents DGV_Dok As System.Windows.Forms.DataGridView
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Button_Generuj As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Button_Odswiez_Dok As System.Windows.Forms.Button
    Friend WithEvents DGV_Dok_ID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV_Dok_Check As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents DGV_Dok_DdfID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV_Dok_Bufor As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV_Dok_Dokument As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV_Dok_KNT As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV_Dok_Data As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label

End Class
