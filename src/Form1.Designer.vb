<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New Label()
        Me.Label2 = New Label()
        Me.Label3 = New Label()
        Me.Label4 = New Label()
        Me.Label5 = New Label()
        Me.Label6 = New Label()
        Me.txtDN = New TextBox()
        Me.txtDS = New TextBox()
        Me.txtDDif = New TextBox()
        Me.txtPriceD = New TextBox()
        Me.txtPriceEnd1 = New TextBox()
        Me.Label7 = New Label()
        Me.txtNN = New TextBox()
        Me.txtNS = New TextBox()
        Me.txtNDif = New TextBox()
        Me.txtPriceN = New TextBox()
        Me.txtPriceEnd2 = New TextBox()
        Me.CheckBox1 = New CheckBox()
        Me.txtEd = New TextBox()
        Me.txtPriceE1 = New TextBox()
        Me.txtPriceEnd3 = New TextBox()
        Me.CheckBox2 = New CheckBox()
        Me.txtEn = New TextBox()
        Me.txtPriceE2 = New TextBox()
        Me.txtPriceEnd4 = New TextBox()
        Me.Label8 = New Label()
        Me.txtTotalEnergy = New TextBox()
        Me.Label9 = New Label()
        Me.txtTotalPrice = New TextBox()
        Me.Label10 = New Label()
        Me.txtDDS = New TextBox()
        Me.Label11 = New Label()
        Me.txtPriceDDS = New TextBox()
        Me.btnCalculate = New Button()
        Me.btnClear = New Button()
        Me.btnSave = New Button()
        Me.TextBox4 = New TextBox()
        Me.TextBox5 = New TextBox()
        Me.StatusStrip1 = New StatusStrip()
        Me.ToolStripStatusLabel1 = New ToolStripStatusLabel()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(140, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "ново"
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(250, 12)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "старо"
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(360, 12)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "квтч"
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(470, 12)
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "ед. цена, лв"
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(580, 12)
        Me.Label5.Name = "Label5"
        Me.Label5.Text = "лв"
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(12, 33)
        Me.Label6.Name = "Label6"
        Me.Label6.Text = "Дневна"
        Me.txtDN.Location = New System.Drawing.Point(140, 30)
        Me.txtDN.Name = "txtDN"
        Me.txtDS.Location = New System.Drawing.Point(250, 30)
        Me.txtDS.Name = "txtDS"
        Me.txtDDif.Location = New System.Drawing.Point(360, 30)
        Me.txtDDif.Name = "txtDDif"
        Me.txtPriceD.Location = New System.Drawing.Point(470, 30)
        Me.txtPriceD.Name = "txtPriceD"
        Me.txtPriceEnd1.Location = New System.Drawing.Point(580, 30)
        Me.txtPriceEnd1.Name = "txtPriceEnd1"
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(12, 59)
        Me.Label7.Name = "Label7"
        Me.Label7.Text = "Нощна"
        Me.txtNN.Location = New System.Drawing.Point(140, 56)
        Me.txtNN.Name = "txtNN"
        Me.txtNS.Location = New System.Drawing.Point(250, 56)
        Me.txtNS.Name = "txtNS"
        Me.txtNDif.Location = New System.Drawing.Point(360, 56)
        Me.txtNDif.Name = "txtNDif"
        Me.txtPriceN.Location = New System.Drawing.Point(470, 56)
        Me.txtPriceN.Name = "txtPriceN"
        Me.txtPriceEnd2.Location = New System.Drawing.Point(580, 56)
        Me.txtPriceEnd2.Name = "txtPriceEnd2"
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(12, 84)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Text = "Отстъпка /дневни/"
        Me.txtEd.Location = New System.Drawing.Point(360, 82)
        Me.txtEd.Name = "txtEd"
        Me.txtPriceE1.Location = New System.Drawing.Point(470, 82)
        Me.txtPriceE1.Name = "txtPriceE1"
        Me.txtPriceEnd3.Location = New System.Drawing.Point(580, 82)
        Me.txtPriceEnd3.Name = "txtPriceEnd3"
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Location = New System.Drawing.Point(12, 110)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Text = "Отстъпка /нощни/"
        Me.txtEn.Location = New System.Drawing.Point(360, 108)
        Me.txtEn.Name = "txtEn"
        Me.txtPriceE2.Location = New System.Drawing.Point(470, 108)
        Me.txtPriceE2.Name = "txtPriceE2"
        Me.txtPriceEnd4.Location = New System.Drawing.Point(580, 108)
        Me.txtPriceEnd4.Name = "txtPriceEnd4"
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(12, 143)
        Me.Label8.Name = "Label8"
        Me.Label8.Text = "Общо консумирани /Д+Н/"
        Me.txtTotalEnergy.Location = New System.Drawing.Point(360, 140)
        Me.txtTotalEnergy.Name = "txtTotalEnergy"
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(12, 169)
        Me.Label9.Name = "Label9"
        Me.Label9.Text = "Общо цена /без ДДС/"
        Me.txtTotalPrice.Location = New System.Drawing.Point(580, 166)
        Me.txtTotalPrice.Name = "txtTotalPrice"
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(12, 195)
        Me.Label10.Name = "Label10"
        Me.Label10.Text = "ДДС 20%"
        Me.txtDDS.Location = New System.Drawing.Point(580, 192)
        Me.txtDDS.Name = "txtDDS"
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(12, 221)
        Me.Label11.Name = "Label11"
        Me.Label11.Text = "Общо цена с ДДС"
        Me.txtPriceDDS.Location = New System.Drawing.Point(580, 218)
        Me.txtPriceDDS.Name = "txtPriceDDS"
        Me.btnCalculate.Location = New System.Drawing.Point(12, 250)
        Me.btnCalculate.Name = "btnCalculate"
        Me.btnCalculate.Text = "Изчисли"
        Me.btnClear.Location = New System.Drawing.Point(93, 250)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Text = "Изчисти"
        Me.btnSave.Location = New System.Drawing.Point(174, 250)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Text = "Запиши"
        Me.TextBox4.Location = New System.Drawing.Point(470, 251)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Text = "0"
        Me.TextBox5.Location = New System.Drawing.Point(580, 251)
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Text = "0"
        Me.StatusStrip1.Items.AddRange(New ToolStripItem() {Me.ToolStripStatusLabel1})
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ClientSize = New System.Drawing.Size(692, 305)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtDN)
        Me.Controls.Add(Me.txtDS)
        Me.Controls.Add(Me.txtDDif)
        Me.Controls.Add(Me.txtPriceD)
        Me.Controls.Add(Me.txtPriceEnd1)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txtNN)
        Me.Controls.Add(Me.txtNS)
        Me.Controls.Add(Me.txtNDif)
        Me.Controls.Add(Me.txtPriceN)
        Me.Controls.Add(Me.txtPriceEnd2)
        Me.Controls.Add(Me.CheckBox1)
        Me.Controls.Add(Me.txtEd)
        Me.Controls.Add(Me.txtPriceE1)
        Me.Controls.Add(Me.txtPriceEnd3)
        Me.Controls.Add(Me.CheckBox2)
        Me.Controls.Add(Me.txtEn)
        Me.Controls.Add(Me.txtPriceE2)
        Me.Controls.Add(Me.txtPriceEnd4)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.txtTotalEnergy)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.txtTotalPrice)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.txtDDS)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.txtPriceDDS)
        Me.Controls.Add(Me.btnCalculate)
        Me.Controls.Add(Me.btnClear)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.TextBox4)
        Me.Controls.Add(Me.TextBox5)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Name = "Form1"
        Me.Text = "Електромер"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents txtDN As TextBox
    Friend WithEvents txtDS As TextBox
    Friend WithEvents txtDDif As TextBox
    Friend WithEvents txtPriceD As TextBox
    Friend WithEvents txtPriceEnd1 As TextBox
    Friend WithEvents Label7 As Label
    Friend WithEvents txtNN As TextBox
    Friend WithEvents txtNS As TextBox
    Friend WithEvents txtNDif As TextBox
    Friend WithEvents txtPriceN As TextBox
    Friend WithEvents txtPriceEnd2 As TextBox
    Friend WithEvents CheckBox1 As CheckBox
    Friend WithEvents txtEd As TextBox
    Friend WithEvents txtPriceE1 As TextBox
    Friend WithEvents txtPriceEnd3 As TextBox
    Friend WithEvents CheckBox2 As CheckBox
    Friend WithEvents txtEn As TextBox
    Friend WithEvents txtPriceE2 As TextBox
    Friend WithEvents txtPriceEnd4 As TextBox
    Friend WithEvents Label8 As Label
    Friend WithEvents txtTotalEnergy As TextBox
    Friend WithEvents Label9 As Label
    Friend WithEvents txtTotalPrice As TextBox
    Friend WithEvents Label10 As Label
    Friend WithEvents txtDDS As TextBox
    Friend WithEvents Label11 As Label
    Friend WithEvents txtPriceDDS As TextBox
    Friend WithEvents btnCalculate As Button
    Friend WithEvents btnClear As Button
    Friend WithEvents btnSave As Button
    Friend WithEvents TextBox4 As TextBox
    Friend WithEvents TextBox5 As TextBox
    Friend WithEvents StatusStrip1 As StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As ToolStripStatusLabel
End Class
