<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits MicroFour.StrataFrame.UI.Windows.Forms.StandardForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.BusinessLayerLinkManager1 = New MicroFour.StrataFrame.Business.BusinessLayerLinkManager(Me.components)
        Me.GroupBO1 = New SampleLinkManager.GroupBO(Me.components)
        Me.OrganizationBO1 = New SampleLinkManager.OrganizationBO(Me.components)
        Me.GroupOrganizationBO1 = New SampleLinkManager.GroupOrganizationBO(Me.components)
        Me.DataGridView1 = New System.Windows.Forms.DataGridView
        Me.GroupIdDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.GroupNameDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.GroupStatusDataGridViewCheckBoxColumn = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.bbsGroups = New MicroFour.StrataFrame.Business.BusinessBindingSource(Me.components)
        Me.ThemedGroupBox1 = New MicroFour.StrataFrame.UI.Windows.Forms.ThemedGroupBox
        Me.ThemedGroupBox2 = New MicroFour.StrataFrame.UI.Windows.Forms.ThemedGroupBox
        Me.DataGridView2 = New System.Windows.Forms.DataGridView
        Me.OrganizationIdDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.OrganizationNameDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.OrganizationShortNameDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.OrganizationAddressLine1DataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.OrganizationAddressLine2DataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.OrganizationAddressCityDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.OrganizationAddressStateDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.OrganizationAddressCountryDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.OrganizationAddressZipDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.OrganizationWebsiteDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.OrganizationEmailDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.OrganizationContactNameDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.OrganizationTelephoneDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.OrganizationCellPhoneDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.OrganizationFaxDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.OrganizationStatusDataGridViewCheckBoxColumn = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.bbsOrganizations = New MicroFour.StrataFrame.Business.BusinessBindingSource(Me.components)
        Me.Button1 = New MicroFour.StrataFrame.UI.Windows.Forms.Button
        Me.Button2 = New MicroFour.StrataFrame.UI.Windows.Forms.Button
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ThemedGroupBox1.SuspendLayout()
        Me.ThemedGroupBox2.SuspendLayout()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BusinessLayerLinkManager1
        '
        Me.BusinessLayerLinkManager1.ForeignKeyToTable1 = New String() {"GroupId"}
        Me.BusinessLayerLinkManager1.ForeignKeyToTable2 = New String() {"OrganizationId"}
        Me.BusinessLayerLinkManager1.PrimaryKeyOnTable1 = New String() {"GroupId"}
        Me.BusinessLayerLinkManager1.PrimaryKeyOnTable2 = New String() {"OrganizationId"}
        Me.BusinessLayerLinkManager1.Table1 = Me.GroupBO1
        Me.BusinessLayerLinkManager1.Table2 = Me.OrganizationBO1
        Me.BusinessLayerLinkManager1.TableLink = Me.GroupOrganizationBO1
        '
        'GroupBO1
        '
        Me.GroupBO1.ParentContainer = Me
        Me.GroupBO1.SynchronizingObject = Me
        '
        'OrganizationBO1
        '
        Me.OrganizationBO1.ParentContainer = Me
        Me.OrganizationBO1.SynchronizingObject = Me
        '
        'GroupOrganizationBO1
        '
        Me.GroupOrganizationBO1.ParentContainer = Me
        Me.GroupOrganizationBO1.SynchronizingObject = Me
        '
        'DataGridView1
        '
        Me.DataGridView1.AutoGenerateColumns = False
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.GroupIdDataGridViewTextBoxColumn, Me.GroupNameDataGridViewTextBoxColumn, Me.GroupStatusDataGridViewCheckBoxColumn})
        Me.DataGridView1.DataSource = Me.bbsGroups
        Me.DataGridView1.Location = New System.Drawing.Point(6, 22)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.Size = New System.Drawing.Size(530, 150)
        Me.DataGridView1.TabIndex = 0
        '
        'GroupIdDataGridViewTextBoxColumn
        '
        Me.GroupIdDataGridViewTextBoxColumn.DataPropertyName = "GroupId"
        Me.GroupIdDataGridViewTextBoxColumn.HeaderText = "GroupId"
        Me.GroupIdDataGridViewTextBoxColumn.Name = "GroupIdDataGridViewTextBoxColumn"
        '
        'GroupNameDataGridViewTextBoxColumn
        '
        Me.GroupNameDataGridViewTextBoxColumn.DataPropertyName = "GroupName"
        Me.GroupNameDataGridViewTextBoxColumn.HeaderText = "GroupName"
        Me.GroupNameDataGridViewTextBoxColumn.Name = "GroupNameDataGridViewTextBoxColumn"
        '
        'GroupStatusDataGridViewCheckBoxColumn
        '
        Me.GroupStatusDataGridViewCheckBoxColumn.DataPropertyName = "GroupStatus"
        Me.GroupStatusDataGridViewCheckBoxColumn.HeaderText = "GroupStatus"
        Me.GroupStatusDataGridViewCheckBoxColumn.Name = "GroupStatusDataGridViewCheckBoxColumn"
        '
        'bbsGroups
        '
        Me.bbsGroups.BusinessObject = Me.GroupBO1
        Me.bbsGroups.ParentForm = Me
        '
        'ThemedGroupBox1
        '
        Me.ThemedGroupBox1.Controls.Add(Me.DataGridView1)
        Me.ThemedGroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.ThemedGroupBox1.Name = "ThemedGroupBox1"
        Me.ThemedGroupBox1.ParentContainer = Me
        Me.ThemedGroupBox1.Size = New System.Drawing.Size(543, 180)
        Me.ThemedGroupBox1.TabIndex = 1
        Me.ThemedGroupBox1.Title = "Groups"
        '
        'ThemedGroupBox2
        '
        Me.ThemedGroupBox2.Controls.Add(Me.DataGridView2)
        Me.ThemedGroupBox2.Location = New System.Drawing.Point(12, 198)
        Me.ThemedGroupBox2.Name = "ThemedGroupBox2"
        Me.ThemedGroupBox2.ParentContainer = Me
        Me.ThemedGroupBox2.Size = New System.Drawing.Size(543, 180)
        Me.ThemedGroupBox2.TabIndex = 2
        Me.ThemedGroupBox2.Title = "Organizations"
        '
        'DataGridView2
        '
        Me.DataGridView2.AutoGenerateColumns = False
        Me.DataGridView2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.OrganizationIdDataGridViewTextBoxColumn, Me.OrganizationNameDataGridViewTextBoxColumn, Me.OrganizationShortNameDataGridViewTextBoxColumn, Me.OrganizationAddressLine1DataGridViewTextBoxColumn, Me.OrganizationAddressLine2DataGridViewTextBoxColumn, Me.OrganizationAddressCityDataGridViewTextBoxColumn, Me.OrganizationAddressStateDataGridViewTextBoxColumn, Me.OrganizationAddressCountryDataGridViewTextBoxColumn, Me.OrganizationAddressZipDataGridViewTextBoxColumn, Me.OrganizationWebsiteDataGridViewTextBoxColumn, Me.OrganizationEmailDataGridViewTextBoxColumn, Me.OrganizationContactNameDataGridViewTextBoxColumn, Me.OrganizationTelephoneDataGridViewTextBoxColumn, Me.OrganizationCellPhoneDataGridViewTextBoxColumn, Me.OrganizationFaxDataGridViewTextBoxColumn, Me.OrganizationStatusDataGridViewCheckBoxColumn})
        Me.DataGridView2.DataSource = Me.bbsOrganizations
        Me.DataGridView2.Location = New System.Drawing.Point(6, 22)
        Me.DataGridView2.Name = "DataGridView2"
        Me.DataGridView2.Size = New System.Drawing.Size(530, 150)
        Me.DataGridView2.TabIndex = 0
        '
        'OrganizationIdDataGridViewTextBoxColumn
        '
        Me.OrganizationIdDataGridViewTextBoxColumn.DataPropertyName = "OrganizationId"
        Me.OrganizationIdDataGridViewTextBoxColumn.HeaderText = "OrganizationId"
        Me.OrganizationIdDataGridViewTextBoxColumn.Name = "OrganizationIdDataGridViewTextBoxColumn"
        '
        'OrganizationNameDataGridViewTextBoxColumn
        '
        Me.OrganizationNameDataGridViewTextBoxColumn.DataPropertyName = "OrganizationName"
        Me.OrganizationNameDataGridViewTextBoxColumn.HeaderText = "OrganizationName"
        Me.OrganizationNameDataGridViewTextBoxColumn.Name = "OrganizationNameDataGridViewTextBoxColumn"
        '
        'OrganizationShortNameDataGridViewTextBoxColumn
        '
        Me.OrganizationShortNameDataGridViewTextBoxColumn.DataPropertyName = "OrganizationShortName"
        Me.OrganizationShortNameDataGridViewTextBoxColumn.HeaderText = "OrganizationShortName"
        Me.OrganizationShortNameDataGridViewTextBoxColumn.Name = "OrganizationShortNameDataGridViewTextBoxColumn"
        '
        'OrganizationAddressLine1DataGridViewTextBoxColumn
        '
        Me.OrganizationAddressLine1DataGridViewTextBoxColumn.DataPropertyName = "OrganizationAddressLine1"
        Me.OrganizationAddressLine1DataGridViewTextBoxColumn.HeaderText = "OrganizationAddressLine1"
        Me.OrganizationAddressLine1DataGridViewTextBoxColumn.Name = "OrganizationAddressLine1DataGridViewTextBoxColumn"
        '
        'OrganizationAddressLine2DataGridViewTextBoxColumn
        '
        Me.OrganizationAddressLine2DataGridViewTextBoxColumn.DataPropertyName = "OrganizationAddressLine2"
        Me.OrganizationAddressLine2DataGridViewTextBoxColumn.HeaderText = "OrganizationAddressLine2"
        Me.OrganizationAddressLine2DataGridViewTextBoxColumn.Name = "OrganizationAddressLine2DataGridViewTextBoxColumn"
        '
        'OrganizationAddressCityDataGridViewTextBoxColumn
        '
        Me.OrganizationAddressCityDataGridViewTextBoxColumn.DataPropertyName = "OrganizationAddressCity"
        Me.OrganizationAddressCityDataGridViewTextBoxColumn.HeaderText = "OrganizationAddressCity"
        Me.OrganizationAddressCityDataGridViewTextBoxColumn.Name = "OrganizationAddressCityDataGridViewTextBoxColumn"
        '
        'OrganizationAddressStateDataGridViewTextBoxColumn
        '
        Me.OrganizationAddressStateDataGridViewTextBoxColumn.DataPropertyName = "OrganizationAddressState"
        Me.OrganizationAddressStateDataGridViewTextBoxColumn.HeaderText = "OrganizationAddressState"
        Me.OrganizationAddressStateDataGridViewTextBoxColumn.Name = "OrganizationAddressStateDataGridViewTextBoxColumn"
        '
        'OrganizationAddressCountryDataGridViewTextBoxColumn
        '
        Me.OrganizationAddressCountryDataGridViewTextBoxColumn.DataPropertyName = "OrganizationAddressCountry"
        Me.OrganizationAddressCountryDataGridViewTextBoxColumn.HeaderText = "OrganizationAddressCountry"
        Me.OrganizationAddressCountryDataGridViewTextBoxColumn.Name = "OrganizationAddressCountryDataGridViewTextBoxColumn"
        '
        'OrganizationAddressZipDataGridViewTextBoxColumn
        '
        Me.OrganizationAddressZipDataGridViewTextBoxColumn.DataPropertyName = "OrganizationAddressZip"
        Me.OrganizationAddressZipDataGridViewTextBoxColumn.HeaderText = "OrganizationAddressZip"
        Me.OrganizationAddressZipDataGridViewTextBoxColumn.Name = "OrganizationAddressZipDataGridViewTextBoxColumn"
        '
        'OrganizationWebsiteDataGridViewTextBoxColumn
        '
        Me.OrganizationWebsiteDataGridViewTextBoxColumn.DataPropertyName = "OrganizationWebsite"
        Me.OrganizationWebsiteDataGridViewTextBoxColumn.HeaderText = "OrganizationWebsite"
        Me.OrganizationWebsiteDataGridViewTextBoxColumn.Name = "OrganizationWebsiteDataGridViewTextBoxColumn"
        '
        'OrganizationEmailDataGridViewTextBoxColumn
        '
        Me.OrganizationEmailDataGridViewTextBoxColumn.DataPropertyName = "OrganizationEmail"
        Me.OrganizationEmailDataGridViewTextBoxColumn.HeaderText = "OrganizationEmail"
        Me.OrganizationEmailDataGridViewTextBoxColumn.Name = "OrganizationEmailDataGridViewTextBoxColumn"
        '
        'OrganizationContactNameDataGridViewTextBoxColumn
        '
        Me.OrganizationContactNameDataGridViewTextBoxColumn.DataPropertyName = "OrganizationContactName"
        Me.OrganizationContactNameDataGridViewTextBoxColumn.HeaderText = "OrganizationContactName"
        Me.OrganizationContactNameDataGridViewTextBoxColumn.Name = "OrganizationContactNameDataGridViewTextBoxColumn"
        '
        'OrganizationTelephoneDataGridViewTextBoxColumn
        '
        Me.OrganizationTelephoneDataGridViewTextBoxColumn.DataPropertyName = "OrganizationTelephone"
        Me.OrganizationTelephoneDataGridViewTextBoxColumn.HeaderText = "OrganizationTelephone"
        Me.OrganizationTelephoneDataGridViewTextBoxColumn.Name = "OrganizationTelephoneDataGridViewTextBoxColumn"
        '
        'OrganizationCellPhoneDataGridViewTextBoxColumn
        '
        Me.OrganizationCellPhoneDataGridViewTextBoxColumn.DataPropertyName = "OrganizationCellPhone"
        Me.OrganizationCellPhoneDataGridViewTextBoxColumn.HeaderText = "OrganizationCellPhone"
        Me.OrganizationCellPhoneDataGridViewTextBoxColumn.Name = "OrganizationCellPhoneDataGridViewTextBoxColumn"
        '
        'OrganizationFaxDataGridViewTextBoxColumn
        '
        Me.OrganizationFaxDataGridViewTextBoxColumn.DataPropertyName = "OrganizationFax"
        Me.OrganizationFaxDataGridViewTextBoxColumn.HeaderText = "OrganizationFax"
        Me.OrganizationFaxDataGridViewTextBoxColumn.Name = "OrganizationFaxDataGridViewTextBoxColumn"
        '
        'OrganizationStatusDataGridViewCheckBoxColumn
        '
        Me.OrganizationStatusDataGridViewCheckBoxColumn.DataPropertyName = "OrganizationStatus"
        Me.OrganizationStatusDataGridViewCheckBoxColumn.HeaderText = "OrganizationStatus"
        Me.OrganizationStatusDataGridViewCheckBoxColumn.Name = "OrganizationStatusDataGridViewCheckBoxColumn"
        '
        'bbsOrganizations
        '
        Me.bbsOrganizations.BusinessObject = Me.OrganizationBO1
        Me.bbsOrganizations.ParentForm = Me
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(435, 395)
        Me.Button1.Name = "Button1"
        Me.Button1.ParentContainer = Me
        Me.Button1.Size = New System.Drawing.Size(120, 23)
        Me.Button1.TabIndex = 3
        Me.Button1.Text = "Fill All Groups"
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(268, 395)
        Me.Button2.Name = "Button2"
        Me.Button2.ParentContainer = Me
        Me.Button2.Size = New System.Drawing.Size(161, 23)
        Me.Button2.TabIndex = 4
        Me.Button2.Text = "Fill Top Organization"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(567, 430)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.ThemedGroupBox2)
        Me.Controls.Add(Me.ThemedGroupBox1)
        Me.Name = "Form1"
        Me.PrimaryBusinessObject = Me.GroupBO1
        Me.Text = "Form1"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ThemedGroupBox1.ResumeLayout(False)
        Me.ThemedGroupBox2.ResumeLayout(False)
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents BusinessLayerLinkManager1 As MicroFour.StrataFrame.Business.BusinessLayerLinkManager
    Friend WithEvents GroupBO1 As GroupBO
    Friend WithEvents ThemedGroupBox2 As MicroFour.StrataFrame.UI.Windows.Forms.ThemedGroupBox
    Friend WithEvents DataGridView2 As System.Windows.Forms.DataGridView
    Friend WithEvents ThemedGroupBox1 As MicroFour.StrataFrame.UI.Windows.Forms.ThemedGroupBox
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents OrganizationBO1 As OrganizationBO
    Friend WithEvents GroupOrganizationBO1 As GroupOrganizationBO
    Friend WithEvents bbsGroups As MicroFour.StrataFrame.Business.BusinessBindingSource
    Friend WithEvents bbsOrganizations As MicroFour.StrataFrame.Business.BusinessBindingSource
    Friend WithEvents Button1 As MicroFour.StrataFrame.UI.Windows.Forms.Button
    Friend WithEvents OrganizationIdDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents OrganizationNameDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents OrganizationShortNameDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents OrganizationAddressLine1DataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents OrganizationAddressLine2DataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents OrganizationAddressCityDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents OrganizationAddressStateDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents OrganizationAddressCountryDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents OrganizationAddressZipDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents OrganizationWebsiteDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents OrganizationEmailDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents OrganizationContactNameDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents OrganizationTelephoneDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents OrganizationCellPhoneDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents OrganizationFaxDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents OrganizationStatusDataGridViewCheckBoxColumn As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents GroupIdDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GroupNameDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GroupStatusDataGridViewCheckBoxColumn As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Button2 As MicroFour.StrataFrame.UI.Windows.Forms.Button

End Class
