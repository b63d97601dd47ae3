<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBerichtAlsExcelRendern
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btnRender = New System.Windows.Forms.Button()
        Me.txtBerichtsName = New System.Windows.Forms.TextBox()
        Me.txtAusgabedateiname = New System.Windows.Forms.TextBox()
        Me.lblBerichtsname = New System.Windows.Forms.Label()
        Me.lblAusgabedateiname = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'btnRender
        '
        Me.btnRender.Location = New System.Drawing.Point(334, 57)
        Me.btnRender.Name = "btnRender"
        Me.btnRender.Size = New System.Drawing.Size(107, 23)
        Me.btnRender.TabIndex = 0
        Me.btnRender.Text = "Bericht rendern"
        Me.btnRender.UseVisualStyleBackColor = True
        '
        'txtBerichtsName
        '
        Me.txtBerichtsName.Location = New System.Drawing.Point(138, 3)
        Me.txtBerichtsName.Name = "txtBerichtsName"
        Me.txtBerichtsName.Size = New System.Drawing.Size(303, 20)
        Me.txtBerichtsName.TabIndex = 1
        Me.txtBerichtsName.Text = "/AdventureWorks Sample Reports/Customers_Near_Stores"
        '
        'txtAusgabedateiname
        '
        Me.txtAusgabedateiname.Location = New System.Drawing.Point(138, 31)
        Me.txtAusgabedateiname.Name = "txtAusgabedateiname"
        Me.txtAusgabedateiname.Size = New System.Drawing.Size(303, 20)
        Me.txtAusgabedateiname.TabIndex = 2
        Me.txtAusgabedateiname.Text = "C:\Customers_Near_Stores.xls"
        '
        'lblBerichtsname
        '
        Me.lblBerichtsname.AutoSize = True
        Me.lblBerichtsname.BackColor = System.Drawing.SystemColors.Control
        Me.lblBerichtsname.Location = New System.Drawing.Point(11, 10)
        Me.lblBerichtsname.Name = "lblBerichtsname"
        Me.lblBerichtsname.Size = New System.Drawing.Size(121, 13)
        Me.lblBerichtsname.TabIndex = 3
        Me.lblBerichtsname.Text = "Berichtsname (mit Pfad):"
        '
        'lblAusgabedateiname
        '
        Me.lblAusgabedateiname.AutoSize = True
        Me.lblAusgabedateiname.Location = New System.Drawing.Point(11, 38)
        Me.lblAusgabedateiname.Name = "lblAusgabedateiname"
        Me.lblAusgabedateiname.Size = New System.Drawing.Size(101, 13)
        Me.lblAusgabedateiname.TabIndex = 4
        Me.lblAusgabedateiname.Text = "Ausgabedateiname:"
        '
        'frmBerichtAlsExcelRendern
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(460, 90)
        Me.Controls.Add(Me.lblAusgabedateiname)
        Me.Controls.Add(Me.lblBerichtsname)
        Me.Controls.Add(Me.txtAusgabedateiname)
        Me.Controls.Add(Me.txtBerichtsName)
        Me.Controls.Add(Me.btnRender)
        Me.Name = "frmBerichtAlsExcelRendern"
        Me.Text = "Bericht als Excel-Datei rendern"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnRender As System.Windows.Forms.Button
    Friend WithEvents txtBerichtsName As System.Windows.Forms.TextBox
    Friend WithEvents txtAusgabedateiname As System.Windows.Forms.TextBox
    Friend WithEvents lblBerichtsname As System.Windows.Forms.Label
    Friend WithEvents lblAusgabedateiname As System.Windows.Forms.Label

End Class
