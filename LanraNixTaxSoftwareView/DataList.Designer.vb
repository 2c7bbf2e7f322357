Partial Class DataList
    Inherits Form

    Public WithEvents lblCompany As Label
    Public WithEvents lstFilers As ListBox
    Public WithEvents gbxRecipients As GroupBox
    Public WithEvents lblEmployees As Label
    Public WithEvents dgvRecipFormsNotReadyForFiling As DataGridView
    Public WithEvents lbReadyToFile As Label
    Public WithEvents lblShow As Label
    Public WithEvents cbGetEfile As ComboBox
    Public WithEvents dgvRecipFormsReadyForFiling As DataGridView
    Public WithEvents btnSave As Button
    Public WithEvents btnClose As Button
    Public WithEvents pnlForm As Panel

    Private Sub InitializeComponent()
        ClientSize = New Size(1064, 636)
        lblCompany = New Label With {.Name = "lblCompany", .Text = "Payer:", .Location = New Point(8, 8), .Size = New Size(260, 16)}
        lstFilers = New ListBox With {.Name = "lstFilers", .Location = New Point(8, 26), .Size = New Size(260, 120), .IntegralHeight = False}
        gbxRecipients = New GroupBox With {.Name = "gbxRecipients", .Text = "Recipients", .Location = New Point(8, 152), .Size = New Size(260, 420)}
        lblEmployees = New Label With {.Name = "lblEmployees", .Text = "Recipients (forms not ready to file)", .Location = New Point(6, 18), .Size = New Size(248, 16)}
        dgvRecipFormsNotReadyForFiling = NewGrid("dgvRecipFormsNotReadyForFiling", 36)
        lbReadyToFile = New Label With {.Name = "lbReadyToFile", .Text = "Recipients (forms ready to file)", .Location = New Point(6, 208), .Size = New Size(248, 16)}
        lblShow = New Label With {.Name = "lblShow", .Text = "Show:", .Location = New Point(6, 230), .Size = New Size(40, 16)}
        cbGetEfile = New ComboBox With {.Name = "cbGetEfile", .DropDownStyle = ComboBoxStyle.DropDownList, .Location = New Point(50, 226), .Size = New Size(100, 21)}
        dgvRecipFormsReadyForFiling = NewGrid("dgvRecipFormsReadyForFiling", 252)
        gbxRecipients.Controls.AddRange({lblEmployees, dgvRecipFormsNotReadyForFiling, lbReadyToFile, lblShow, cbGetEfile, dgvRecipFormsReadyForFiling})
        btnSave = New Button With {.Name = "btnSave", .Text = "Save", .Location = New Point(8, 580), .Size = New Size(120, 28), .Enabled = False}
        btnClose = New Button With {.Name = "btnClose", .Text = "Close", .Location = New Point(148, 580), .Size = New Size(120, 28)}
        pnlForm = New Panel With {.Name = "pnlForm", .Location = New Point(276, 0), .Size = New Size(788, 636), .AutoScroll = True,
            .Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right Or AnchorStyles.Bottom}
        Controls.AddRange({lblCompany, lstFilers, gbxRecipients, btnSave, btnClose, pnlForm})
        Name = "DataList"
        Text = "Payer and Recipient Selection"
    End Sub

    Private Shared Function NewGrid(name As String, top As Integer) As DataGridView
        Return New DataGridView With {.Name = name, .Location = New Point(6, top), .Size = New Size(248, 165), .ReadOnly = True,
            .AllowUserToAddRows = False, .AllowUserToDeleteRows = False, .RowHeadersVisible = False, .MultiSelect = False,
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect}
    End Function

End Class
