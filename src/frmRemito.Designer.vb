<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRemito
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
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
        Me.lblFecha = New System.Windows.Forms.Label()
        Me.txtFecha = New System.Windows.Forms.DateTimePicker()
        Me.lblId = New System.Windows.Forms.Label()
        Me.txtId = New System.Windows.Forms.TextBox()
        Me.lblTipo = New System.Windows.Forms.Label()
        Me.cboTipo = New System.Windows.Forms.ComboBox()
        Me.lblMes = New System.Windows.Forms.Label()
        Me.cboMes = New System.Windows.Forms.ComboBox()
        Me.lblSres = New System.Windows.Forms.Label()
        Me.cboSres = New System.Windows.Forms.ComboBox()
        Me.lblEmpresa = New System.Windows.Forms.Label()
        Me.cboEmpresa = New System.Windows.Forms.ComboBox()
        Me.lblDua = New System.Windows.Forms.Label()
        Me.txtDua = New System.Windows.Forms.TextBox()
        Me.lblFactura = New System.Windows.Forms.Label()
        Me.txtFactura = New System.Windows.Forms.TextBox()
        Me.lblReferencia = New System.Windows.Forms.Label()
        Me.txtReferencia = New System.Windows.Forms.TextBox()
        Me.lblFolio = New System.Windows.Forms.Label()
        Me.txtFolio = New System.Windows.Forms.TextBox()
        Me.lblDescripcion = New System.Windows.Forms.Label()
        Me.txtDescripcion = New System.Windows.Forms.TextBox()
        Me.lblDestino = New System.Windows.Forms.Label()
        Me.txtDestino = New System.Windows.Forms.TextBox()
        Me.lblDomicilio = New System.Windows.Forms.Label()
        Me.txtDomicilio = New System.Windows.Forms.TextBox()
        Me.lblBultos = New System.Windows.Forms.Label()
        Me.txtBultos = New System.Windows.Forms.TextBox()
        Me.lblUnidades = New System.Windows.Forms.Label()
        Me.txtUnidades = New System.Windows.Forms.TextBox()
        Me.lblKilos = New System.Windows.Forms.Label()
        Me.txtKilos = New System.Windows.Forms.TextBox()
        Me.lblValor = New System.Windows.Forms.Label()
        Me.txtValor = New System.Windows.Forms.TextBox()
        Me.lblCont = New System.Windows.Forms.Label()
        Me.txtCont = New System.Windows.Forms.TextBox()
        Me.lblPsto = New System.Windows.Forms.Label()
        Me.txtPsto = New System.Windows.Forms.TextBox()
        Me.lblHabilitacion = New System.Windows.Forms.Label()
        Me.txtHabilitacion = New System.Windows.Forms.TextBox()
        Me.lblHoraHabilitacion = New System.Windows.Forms.Label()
        Me.txtHoraHabilitacion = New System.Windows.Forms.TextBox()
        Me.lblHoraEntrada = New System.Windows.Forms.Label()
        Me.txtHoraEntrada = New System.Windows.Forms.TextBox()
        Me.lblHoraSalida = New System.Windows.Forms.Label()
        Me.txtHoraSalida = New System.Windows.Forms.TextBox()
        Me.lblTransporte = New System.Windows.Forms.Label()
        Me.txtTransporte = New System.Windows.Forms.TextBox()
        Me.lblMatricula = New System.Windows.Forms.Label()
        Me.txtMatricula = New System.Windows.Forms.TextBox()
        Me.lblRemolque = New System.Windows.Forms.Label()
        Me.txtRemolque = New System.Windows.Forms.TextBox()
        Me.lblNombre = New System.Windows.Forms.Label()
        Me.txtNombre = New System.Windows.Forms.TextBox()
        Me.lblPersonalCarga = New System.Windows.Forms.Label()
        Me.txtPersonalCarga = New System.Windows.Forms.TextBox()
        Me.lblPersonalPiso = New System.Windows.Forms.Label()
        Me.txtPersonalPiso = New System.Windows.Forms.TextBox()
        Me.lblTrasbordo = New System.Windows.Forms.Label()
        Me.txtTrasbordo = New System.Windows.Forms.TextBox()
        Me.lblElevador = New System.Windows.Forms.Label()
        Me.txtElevador = New System.Windows.Forms.TextBox()
        Me.lblTiempoCarga = New System.Windows.Forms.Label()
        Me.txtTiempoCarga = New System.Windows.Forms.TextBox()
        Me.lblHorasTrabajadas = New System.Windows.Forms.Label()
        Me.txtHorasTrabajadas = New System.Windows.Forms.TextBox()
        Me.lblPersonal = New System.Windows.Forms.Label()
        Me.txtPersonal = New System.Windows.Forms.TextBox()
        Me.lblTareas = New System.Windows.Forms.Label()
        Me.txtTareas = New System.Windows.Forms.TextBox()
        Me.lblMateriales = New System.Windows.Forms.Label()
        Me.txtMateriales = New System.Windows.Forms.TextBox()
        Me.lblDetalle = New System.Windows.Forms.Label()
        Me.txtDetalle = New System.Windows.Forms.TextBox()
        Me.lblSector = New System.Windows.Forms.Label()
        Me.txtSector = New System.Windows.Forms.TextBox()
        Me.lblPapIng = New System.Windows.Forms.Label()
        Me.txtPapIng = New System.Windows.Forms.TextBox()
        Me.lblPapFracIng = New System.Windows.Forms.Label()
        Me.txtPapFracIng = New System.Windows.Forms.TextBox()
        Me.lblPapXErro = New System.Windows.Forms.Label()
        Me.txtPapXErro = New System.Windows.Forms.TextBox()
        Me.lblProveedor = New System.Windows.Forms.Label()
        Me.txtProveedor = New System.Windows.Forms.TextBox()
        Me.lblStock = New System.Windows.Forms.Label()
        Me.txtStock = New System.Windows.Forms.TextBox()
        Me.lblCbm = New System.Windows.Forms.Label()
        Me.txtCbm = New System.Windows.Forms.TextBox()
        Me.lblTonelada = New System.Windows.Forms.Label()
        Me.txtTonelada = New System.Windows.Forms.TextBox()
        Me.lblCostos = New System.Windows.Forms.Label()
        Me.dgvCostos = New System.Windows.Forms.DataGridView()
        Me.CODIGO = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DESCRIPCION = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MONTO = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cmdGuardar = New System.Windows.Forms.Button()
        Me.cmdEliminar = New System.Windows.Forms.Button()
        Me.cmdImprimir = New System.Windows.Forms.Button()
        Me.chkDeposito = New System.Windows.Forms.CheckBox()
        Me.chkAduana = New System.Windows.Forms.CheckBox()
        Me.cmdPDF = New System.Windows.Forms.Button()
        Me.cmdCostos = New System.Windows.Forms.Button()
        Me.documento = New System.Drawing.Printing.PrintDocument()
        CType(Me.dgvCostos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblFecha
        '
        Me.lblFecha.Location = New System.Drawing.Point(12, 15)
        Me.lblFecha.Size = New System.Drawing.Size(105, 13)
        Me.lblFecha.Text = "FECHA:"
        Me.lblFecha.Name = "lblFecha"
        '
        'txtFecha
        '
        Me.txtFecha.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.txtFecha.Location = New System.Drawing.Point(122, 12)
        Me.txtFecha.Size = New System.Drawing.Size(130, 20)
        Me.txtFecha.TabIndex = 0
        Me.txtFecha.Name = "txtFecha"
        '
        'lblId
        '
        Me.lblId.Location = New System.Drawing.Point(262, 15)
        Me.lblId.Size = New System.Drawing.Size(105, 13)
        Me.lblId.Text = "NÚMERO:"
        Me.lblId.Name = "lblId"
        '
        'txtId
        '
        Me.txtId.BackColor = System.Drawing.SystemColors.Info
        Me.txtId.ReadOnly = True
        Me.txtId.Location = New System.Drawing.Point(372, 12)
        Me.txtId.Size = New System.Drawing.Size(130, 20)
        Me.txtId.TabIndex = 1
        Me.txtId.Name = "txtId"
        '
        'lblTipo
        '
        Me.lblTipo.Location = New System.Drawing.Point(512, 15)
        Me.lblTipo.Size = New System.Drawing.Size(105, 13)
        Me.lblTipo.Text = "TIPO:"
        Me.lblTipo.Name = "lblTipo"
        '
        'cboTipo
        '
        Me.cboTipo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTipo.Items.AddRange(New Object() {"INGRESO", "EGRESO", "ALMACENAJE", "CANON"})
        Me.cboTipo.Location = New System.Drawing.Point(622, 12)
        Me.cboTipo.Size = New System.Drawing.Size(130, 21)
        Me.cboTipo.TabIndex = 2
        Me.cboTipo.Name = "cboTipo"
        '
        'lblMes
        '
        Me.lblMes.Location = New System.Drawing.Point(762, 15)
        Me.lblMes.Size = New System.Drawing.Size(105, 13)
        Me.lblMes.Text = "MES:"
        Me.lblMes.Name = "lblMes"
        '
        'cboMes
        '
        Me.cboMes.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMes.Items.AddRange(New Object() {"ENERO", "FEBRERO", "MARZO", "ABRIL", "MAYO", "JUNIO", "JULIO", "AGOSTO", "SETIEMBRE", "OCTUBRE", "NOVIEMBRE", "DICIEMBRE"})
        Me.cboMes.Location = New System.Drawing.Point(872, 12)
        Me.cboMes.Size = New System.Drawing.Size(130, 21)
        Me.cboMes.TabIndex = 3
        Me.cboMes.Name = "cboMes"
        '
        'lblSres
        '
        Me.lblSres.Location = New System.Drawing.Point(12, 43)
        Me.lblSres.Size = New System.Drawing.Size(105, 13)
        Me.lblSres.Text = "SRES:"
        Me.lblSres.Name = "lblSres"
        '
        'cboSres
        '
        Me.cboSres.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSres.Location = New System.Drawing.Point(122, 40)
        Me.cboSres.Size = New System.Drawing.Size(380, 21)
        Me.cboSres.TabIndex = 4
        Me.cboSres.Name = "cboSres"
        '
        'lblEmpresa
        '
        Me.lblEmpresa.Location = New System.Drawing.Point(512, 43)
        Me.lblEmpresa.Size = New System.Drawing.Size(105, 13)
        Me.lblEmpresa.Text = "EMPRESA:"
        Me.lblEmpresa.Name = "lblEmpresa"
        '
        'cboEmpresa
        '
        Me.cboEmpresa.Location = New System.Drawing.Point(622, 40)
        Me.cboEmpresa.Size = New System.Drawing.Size(380, 21)
        Me.cboEmpresa.TabIndex = 5
        Me.cboEmpresa.Name = "cboEmpresa"
        '
        'lblDua
        '
        Me.lblDua.Location = New System.Drawing.Point(12, 75)
        Me.lblDua.Size = New System.Drawing.Size(105, 13)
        Me.lblDua.Text = "DUA:"
        Me.lblDua.Name = "lblDua"
        '
        'txtDua
        '
        Me.txtDua.BackColor = System.Drawing.SystemColors.Info
        Me.txtDua.Location = New System.Drawing.Point(122, 72)
        Me.txtDua.Size = New System.Drawing.Size(130, 20)
        Me.txtDua.TabIndex = 6
        Me.txtDua.Name = "txtDua"
        '
        'lblFactura
        '
        Me.lblFactura.Location = New System.Drawing.Point(262, 75)
        Me.lblFactura.Size = New System.Drawing.Size(105, 13)
        Me.lblFactura.Text = "FACTURA:"
        Me.lblFactura.Name = "lblFactura"
        '
        'txtFactura
        '
        Me.txtFactura.BackColor = System.Drawing.SystemColors.Info
        Me.txtFactura.Location = New System.Drawing.Point(372, 72)
        Me.txtFactura.Size = New System.Drawing.Size(130, 20)
        Me.txtFactura.TabIndex = 7
        Me.txtFactura.Name = "txtFactura"
        '
        'lblReferencia
        '
        Me.lblReferencia.Location = New System.Drawing.Point(512, 75)
        Me.lblReferencia.Size = New System.Drawing.Size(105, 13)
        Me.lblReferencia.Text = "REFERENCIA:"
        Me.lblReferencia.Name = "lblReferencia"
        '
        'txtReferencia
        '
        Me.txtReferencia.BackColor = System.Drawing.SystemColors.Info
        Me.txtReferencia.Location = New System.Drawing.Point(622, 72)
        Me.txtReferencia.Size = New System.Drawing.Size(130, 20)
        Me.txtReferencia.TabIndex = 8
        Me.txtReferencia.Name = "txtReferencia"
        '
        'lblFolio
        '
        Me.lblFolio.Location = New System.Drawing.Point(762, 75)
        Me.lblFolio.Size = New System.Drawing.Size(105, 13)
        Me.lblFolio.Text = "FOLIO:"
        Me.lblFolio.Name = "lblFolio"
        '
        'txtFolio
        '
        Me.txtFolio.BackColor = System.Drawing.SystemColors.Info
        Me.txtFolio.Location = New System.Drawing.Point(872, 72)
        Me.txtFolio.Size = New System.Drawing.Size(130, 20)
        Me.txtFolio.TabIndex = 9
        Me.txtFolio.Name = "txtFolio"
        '
        'lblDescripcion
        '
        Me.lblDescripcion.Location = New System.Drawing.Point(12, 101)
        Me.lblDescripcion.Size = New System.Drawing.Size(105, 13)
        Me.lblDescripcion.Text = "DESCRIPCIÓN:"
        Me.lblDescripcion.Name = "lblDescripcion"
        '
        'txtDescripcion
        '
        Me.txtDescripcion.BackColor = System.Drawing.SystemColors.Info
        Me.txtDescripcion.Location = New System.Drawing.Point(122, 98)
        Me.txtDescripcion.Size = New System.Drawing.Size(130, 20)
        Me.txtDescripcion.TabIndex = 10
        Me.txtDescripcion.Name = "txtDescripcion"
        '
        'lblDestino
        '
        Me.lblDestino.Location = New System.Drawing.Point(262, 101)
        Me.lblDestino.Size = New System.Drawing.Size(105, 13)
        Me.lblDestino.Text = "DESTINO:"
        Me.lblDestino.Name = "lblDestino"
        '
        'txtDestino
        '
        Me.txtDestino.BackColor = System.Drawing.SystemColors.Info
        Me.txtDestino.Location = New System.Drawing.Point(372, 98)
        Me.txtDestino.Size = New System.Drawing.Size(130, 20)
        Me.txtDestino.TabIndex = 11
        Me.txtDestino.Name = "txtDestino"
        '
        'lblDomicilio
        '
        Me.lblDomicilio.Location = New System.Drawing.Point(512, 101)
        Me.lblDomicilio.Size = New System.Drawing.Size(105, 13)
        Me.lblDomicilio.Text = "DOMICILIO:"
        Me.lblDomicilio.Name = "lblDomicilio"
        '
        'txtDomicilio
        '
        Me.txtDomicilio.BackColor = System.Drawing.SystemColors.Info
        Me.txtDomicilio.Location = New System.Drawing.Point(622, 98)
        Me.txtDomicilio.Size = New System.Drawing.Size(130, 20)
        Me.txtDomicilio.TabIndex = 12
        Me.txtDomicilio.Name = "txtDomicilio"
        '
        'lblBultos
        '
        Me.lblBultos.Location = New System.Drawing.Point(762, 101)
        Me.lblBultos.Size = New System.Drawing.Size(105, 13)
        Me.lblBultos.Text = "BULTOS:"
        Me.lblBultos.Name = "lblBultos"
        '
        'txtBultos
        '
        Me.txtBultos.BackColor = System.Drawing.SystemColors.Info
        Me.txtBultos.Location = New System.Drawing.Point(872, 98)
        Me.txtBultos.Size = New System.Drawing.Size(130, 20)
        Me.txtBultos.TabIndex = 13
        Me.txtBultos.Name = "txtBultos"
        '
        'lblUnidades
        '
        Me.lblUnidades.Location = New System.Drawing.Point(12, 127)
        Me.lblUnidades.Size = New System.Drawing.Size(105, 13)
        Me.lblUnidades.Text = "UNIDADES:"
        Me.lblUnidades.Name = "lblUnidades"
        '
        'txtUnidades
        '
        Me.txtUnidades.BackColor = System.Drawing.SystemColors.Info
        Me.txtUnidades.Location = New System.Drawing.Point(122, 124)
        Me.txtUnidades.Size = New System.Drawing.Size(130, 20)
        Me.txtUnidades.TabIndex = 14
        Me.txtUnidades.Name = "txtUnidades"
        '
        'lblKilos
        '
        Me.lblKilos.Location = New System.Drawing.Point(262, 127)
        Me.lblKilos.Size = New System.Drawing.Size(105, 13)
        Me.lblKilos.Text = "KILOS:"
        Me.lblKilos.Name = "lblKilos"
        '
        'txtKilos
        '
        Me.txtKilos.BackColor = System.Drawing.SystemColors.Info
        Me.txtKilos.Location = New System.Drawing.Point(372, 124)
        Me.txtKilos.Size = New System.Drawing.Size(130, 20)
        Me.txtKilos.TabIndex = 15
        Me.txtKilos.Name = "txtKilos"
        '
        'lblValor
        '
        Me.lblValor.Location = New System.Drawing.Point(512, 127)
        Me.lblValor.Size = New System.Drawing.Size(105, 13)
        Me.lblValor.Text = "VALOR US$:"
        Me.lblValor.Name = "lblValor"
        '
        'txtValor
        '
        Me.txtValor.BackColor = System.Drawing.SystemColors.Info
        Me.txtValor.Location = New System.Drawing.Point(622, 124)
        Me.txtValor.Size = New System.Drawing.Size(130, 20)
        Me.txtValor.TabIndex = 16
        Me.txtValor.Name = "txtValor"
        '
        'lblCont
        '
        Me.lblCont.Location = New System.Drawing.Point(762, 127)
        Me.lblCont.Size = New System.Drawing.Size(105, 13)
        Me.lblCont.Text = "CONT:"
        Me.lblCont.Name = "lblCont"
        '
        'txtCont
        '
        Me.txtCont.BackColor = System.Drawing.SystemColors.Info
        Me.txtCont.Location = New System.Drawing.Point(872, 124)
        Me.txtCont.Size = New System.Drawing.Size(130, 20)
        Me.txtCont.TabIndex = 17
        Me.txtCont.Name = "txtCont"
        '
        'lblPsto
        '
        Me.lblPsto.Location = New System.Drawing.Point(12, 153)
        Me.lblPsto.Size = New System.Drawing.Size(105, 13)
        Me.lblPsto.Text = "PSTO:"
        Me.lblPsto.Name = "lblPsto"
        '
        'txtPsto
        '
        Me.txtPsto.BackColor = System.Drawing.SystemColors.Info
        Me.txtPsto.Location = New System.Drawing.Point(122, 150)
        Me.txtPsto.Size = New System.Drawing.Size(130, 20)
        Me.txtPsto.TabIndex = 18
        Me.txtPsto.Name = "txtPsto"
        '
        'lblHabilitacion
        '
        Me.lblHabilitacion.Location = New System.Drawing.Point(262, 153)
        Me.lblHabilitacion.Size = New System.Drawing.Size(105, 13)
        Me.lblHabilitacion.Text = "HABILITACIÓN:"
        Me.lblHabilitacion.Name = "lblHabilitacion"
        '
        'txtHabilitacion
        '
        Me.txtHabilitacion.BackColor = System.Drawing.SystemColors.Info
        Me.txtHabilitacion.Location = New System.Drawing.Point(372, 150)
        Me.txtHabilitacion.Size = New System.Drawing.Size(130, 20)
        Me.txtHabilitacion.TabIndex = 19
        Me.txtHabilitacion.Name = "txtHabilitacion"
        '
        'lblHoraHabilitacion
        '
        Me.lblHoraHabilitacion.Location = New System.Drawing.Point(512, 153)
        Me.lblHoraHabilitacion.Size = New System.Drawing.Size(105, 13)
        Me.lblHoraHabilitacion.Text = "HORA HAB.:"
        Me.lblHoraHabilitacion.Name = "lblHoraHabilitacion"
        '
        'txtHoraHabilitacion
        '
        Me.txtHoraHabilitacion.BackColor = System.Drawing.SystemColors.Info
        Me.txtHoraHabilitacion.Location = New System.Drawing.Point(622, 150)
        Me.txtHoraHabilitacion.Size = New System.Drawing.Size(130, 20)
        Me.txtHoraHabilitacion.TabIndex = 20
        Me.txtHoraHabilitacion.Name = "txtHoraHabilitacion"
        '
        'lblHoraEntrada
        '
        Me.lblHoraEntrada.Location = New System.Drawing.Point(762, 153)
        Me.lblHoraEntrada.Size = New System.Drawing.Size(105, 13)
        Me.lblHoraEntrada.Text = "HORA ENT.:"
        Me.lblHoraEntrada.Name = "lblHoraEntrada"
        '
        'txtHoraEntrada
        '
        Me.txtHoraEntrada.BackColor = System.Drawing.SystemColors.Info
        Me.txtHoraEntrada.Location = New System.Drawing.Point(872, 150)
        Me.txtHoraEntrada.Size = New System.Drawing.Size(130, 20)
        Me.txtHoraEntrada.TabIndex = 21
        Me.txtHoraEntrada.Name = "txtHoraEntrada"
        '
        'lblHoraSalida
        '
        Me.lblHoraSalida.Location = New System.Drawing.Point(12, 179)
        Me.lblHoraSalida.Size = New System.Drawing.Size(105, 13)
        Me.lblHoraSalida.Text = "HORA SALIDA:"
        Me.lblHoraSalida.Name = "lblHoraSalida"
        '
        'txtHoraSalida
        '
        Me.txtHoraSalida.BackColor = System.Drawing.SystemColors.Info
        Me.txtHoraSalida.Location = New System.Drawing.Point(122, 176)
        Me.txtHoraSalida.Size = New System.Drawing.Size(130, 20)
        Me.txtHoraSalida.TabIndex = 22
        Me.txtHoraSalida.Name = "txtHoraSalida"
        '
        'lblTransporte
        '
        Me.lblTransporte.Location = New System.Drawing.Point(262, 179)
        Me.lblTransporte.Size = New System.Drawing.Size(105, 13)
        Me.lblTransporte.Text = "TRANSPORTE:"
        Me.lblTransporte.Name = "lblTransporte"
        '
        'txtTransporte
        '
        Me.txtTransporte.BackColor = System.Drawing.SystemColors.Info
        Me.txtTransporte.Location = New System.Drawing.Point(372, 176)
        Me.txtTransporte.Size = New System.Drawing.Size(130, 20)
        Me.txtTransporte.TabIndex = 23
        Me.txtTransporte.Name = "txtTransporte"
        '
        'lblMatricula
        '
        Me.lblMatricula.Location = New System.Drawing.Point(512, 179)
        Me.lblMatricula.Size = New System.Drawing.Size(105, 13)
        Me.lblMatricula.Text = "MATRÍCULA:"
        Me.lblMatricula.Name = "lblMatricula"
        '
        'txtMatricula
        '
        Me.txtMatricula.BackColor = System.Drawing.SystemColors.Info
        Me.txtMatricula.Location = New System.Drawing.Point(622, 176)
        Me.txtMatricula.Size = New System.Drawing.Size(130, 20)
        Me.txtMatricula.TabIndex = 24
        Me.txtMatricula.Name = "txtMatricula"
        '
        'lblRemolque
        '
        Me.lblRemolque.Location = New System.Drawing.Point(762, 179)
        Me.lblRemolque.Size = New System.Drawing.Size(105, 13)
        Me.lblRemolque.Text = "REMOLQUE:"
        Me.lblRemolque.Name = "lblRemolque"
        '
        'txtRemolque
        '
        Me.txtRemolque.BackColor = System.Drawing.SystemColors.Info
        Me.txtRemolque.Location = New System.Drawing.Point(872, 176)
        Me.txtRemolque.Size = New System.Drawing.Size(130, 20)
        Me.txtRemolque.TabIndex = 25
        Me.txtRemolque.Name = "txtRemolque"
        '
        'lblNombre
        '
        Me.lblNombre.Location = New System.Drawing.Point(12, 205)
        Me.lblNombre.Size = New System.Drawing.Size(105, 13)
        Me.lblNombre.Text = "NOMBRE:"
        Me.lblNombre.Name = "lblNombre"
        '
        'txtNombre
        '
        Me.txtNombre.BackColor = System.Drawing.SystemColors.Info
        Me.txtNombre.Location = New System.Drawing.Point(122, 202)
        Me.txtNombre.Size = New System.Drawing.Size(130, 20)
        Me.txtNombre.TabIndex = 26
        Me.txtNombre.Name = "txtNombre"
        '
        'lblPersonalCarga
        '
        Me.lblPersonalCarga.Location = New System.Drawing.Point(262, 205)
        Me.lblPersonalCarga.Size = New System.Drawing.Size(105, 13)
        Me.lblPersonalCarga.Text = "PERSONAL CARGA:"
        Me.lblPersonalCarga.Name = "lblPersonalCarga"
        '
        'txtPersonalCarga
        '
        Me.txtPersonalCarga.BackColor = System.Drawing.SystemColors.Info
        Me.txtPersonalCarga.Location = New System.Drawing.Point(372, 202)
        Me.txtPersonalCarga.Size = New System.Drawing.Size(130, 20)
        Me.txtPersonalCarga.TabIndex = 27
        Me.txtPersonalCarga.Name = "txtPersonalCarga"
        '
        'lblPersonalPiso
        '
        Me.lblPersonalPiso.Location = New System.Drawing.Point(512, 205)
        Me.lblPersonalPiso.Size = New System.Drawing.Size(105, 13)
        Me.lblPersonalPiso.Text = "PERSONAL PISO:"
        Me.lblPersonalPiso.Name = "lblPersonalPiso"
        '
        'txtPersonalPiso
        '
        Me.txtPersonalPiso.BackColor = System.Drawing.SystemColors.Info
        Me.txtPersonalPiso.Location = New System.Drawing.Point(622, 202)
        Me.txtPersonalPiso.Size = New System.Drawing.Size(130, 20)
        Me.txtPersonalPiso.TabIndex = 28
        Me.txtPersonalPiso.Name = "txtPersonalPiso"
        '
        'lblTrasbordo
        '
        Me.lblTrasbordo.Location = New System.Drawing.Point(762, 205)
        Me.lblTrasbordo.Size = New System.Drawing.Size(105, 13)
        Me.lblTrasbordo.Text = "TRASBORDO:"
        Me.lblTrasbordo.Name = "lblTrasbordo"
        '
        'txtTrasbordo
        '
        Me.txtTrasbordo.BackColor = System.Drawing.SystemColors.Info
        Me.txtTrasbordo.Location = New System.Drawing.Point(872, 202)
        Me.txtTrasbordo.Size = New System.Drawing.Size(130, 20)
        Me.txtTrasbordo.TabIndex = 29
        Me.txtTrasbordo.Name = "txtTrasbordo"
        '
        'lblElevador
        '
        Me.lblElevador.Location = New System.Drawing.Point(12, 231)
        Me.lblElevador.Size = New System.Drawing.Size(105, 13)
        Me.lblElevador.Text = "USO ELEVADOR:"
        Me.lblElevador.Name = "lblElevador"
        '
        'txtElevador
        '
        Me.txtElevador.BackColor = System.Drawing.SystemColors.Info
        Me.txtElevador.Location = New System.Drawing.Point(122, 228)
        Me.txtElevador.Size = New System.Drawing.Size(130, 20)
        Me.txtElevador.TabIndex = 30
        Me.txtElevador.Name = "txtElevador"
        '
        'lblTiempoCarga
        '
        Me.lblTiempoCarga.Location = New System.Drawing.Point(262, 231)
        Me.lblTiempoCarga.Size = New System.Drawing.Size(105, 13)
        Me.lblTiempoCarga.Text = "TIEMPO CARGA:"
        Me.lblTiempoCarga.Name = "lblTiempoCarga"
        '
        'txtTiempoCarga
        '
        Me.txtTiempoCarga.BackColor = System.Drawing.SystemColors.Info
        Me.txtTiempoCarga.Location = New System.Drawing.Point(372, 228)
        Me.txtTiempoCarga.Size = New System.Drawing.Size(130, 20)
        Me.txtTiempoCarga.TabIndex = 31
        Me.txtTiempoCarga.Name = "txtTiempoCarga"
        '
        'lblHorasTrabajadas
        '
        Me.lblHorasTrabajadas.Location = New System.Drawing.Point(512, 231)
        Me.lblHorasTrabajadas.Size = New System.Drawing.Size(105, 13)
        Me.lblHorasTrabajadas.Text = "HORAS TRABAJADAS:"
        Me.lblHorasTrabajadas.Name = "lblHorasTrabajadas"
        '
        'txtHorasTrabajadas
        '
        Me.txtHorasTrabajadas.BackColor = System.Drawing.SystemColors.Info
        Me.txtHorasTrabajadas.Location = New System.Drawing.Point(622, 228)
        Me.txtHorasTrabajadas.Size = New System.Drawing.Size(130, 20)
        Me.txtHorasTrabajadas.TabIndex = 32
        Me.txtHorasTrabajadas.Name = "txtHorasTrabajadas"
        '
        'lblPersonal
        '
        Me.lblPersonal.Location = New System.Drawing.Point(762, 231)
        Me.lblPersonal.Size = New System.Drawing.Size(105, 13)
        Me.lblPersonal.Text = "PERSONAL:"
        Me.lblPersonal.Name = "lblPersonal"
        '
        'txtPersonal
        '
        Me.txtPersonal.BackColor = System.Drawing.SystemColors.Info
        Me.txtPersonal.Location = New System.Drawing.Point(872, 228)
        Me.txtPersonal.Size = New System.Drawing.Size(130, 20)
        Me.txtPersonal.TabIndex = 33
        Me.txtPersonal.Name = "txtPersonal"
        '
        'lblTareas
        '
        Me.lblTareas.Location = New System.Drawing.Point(12, 257)
        Me.lblTareas.Size = New System.Drawing.Size(105, 13)
        Me.lblTareas.Text = "TAREAS REALIZADAS:"
        Me.lblTareas.Name = "lblTareas"
        '
        'txtTareas
        '
        Me.txtTareas.BackColor = System.Drawing.SystemColors.Info
        Me.txtTareas.Location = New System.Drawing.Point(122, 254)
        Me.txtTareas.Size = New System.Drawing.Size(130, 20)
        Me.txtTareas.TabIndex = 34
        Me.txtTareas.Name = "txtTareas"
        '
        'lblMateriales
        '
        Me.lblMateriales.Location = New System.Drawing.Point(262, 257)
        Me.lblMateriales.Size = New System.Drawing.Size(105, 13)
        Me.lblMateriales.Text = "MATERIALES:"
        Me.lblMateriales.Name = "lblMateriales"
        '
        'txtMateriales
        '
        Me.txtMateriales.BackColor = System.Drawing.SystemColors.Info
        Me.txtMateriales.Location = New System.Drawing.Point(372, 254)
        Me.txtMateriales.Size = New System.Drawing.Size(130, 20)
        Me.txtMateriales.TabIndex = 35
        Me.txtMateriales.Name = "txtMateriales"
        '
        'lblDetalle
        '
        Me.lblDetalle.Location = New System.Drawing.Point(512, 257)
        Me.lblDetalle.Size = New System.Drawing.Size(105, 13)
        Me.lblDetalle.Text = "DETALLE:"
        Me.lblDetalle.Name = "lblDetalle"
        '
        'txtDetalle
        '
        Me.txtDetalle.BackColor = System.Drawing.SystemColors.Info
        Me.txtDetalle.Location = New System.Drawing.Point(622, 254)
        Me.txtDetalle.Size = New System.Drawing.Size(130, 20)
        Me.txtDetalle.TabIndex = 36
        Me.txtDetalle.Name = "txtDetalle"
        '
        'lblSector
        '
        Me.lblSector.Location = New System.Drawing.Point(762, 257)
        Me.lblSector.Size = New System.Drawing.Size(105, 13)
        Me.lblSector.Text = "SECTOR:"
        Me.lblSector.Name = "lblSector"
        '
        'txtSector
        '
        Me.txtSector.BackColor = System.Drawing.SystemColors.Info
        Me.txtSector.Location = New System.Drawing.Point(872, 254)
        Me.txtSector.Size = New System.Drawing.Size(130, 20)
        Me.txtSector.TabIndex = 37
        Me.txtSector.Name = "txtSector"
        '
        'lblPapIng
        '
        Me.lblPapIng.Location = New System.Drawing.Point(12, 283)
        Me.lblPapIng.Size = New System.Drawing.Size(105, 13)
        Me.lblPapIng.Text = "PAP. ING.:"
        Me.lblPapIng.Name = "lblPapIng"
        '
        'txtPapIng
        '
        Me.txtPapIng.BackColor = System.Drawing.SystemColors.Info
        Me.txtPapIng.Location = New System.Drawing.Point(122, 280)
        Me.txtPapIng.Size = New System.Drawing.Size(130, 20)
        Me.txtPapIng.TabIndex = 38
        Me.txtPapIng.Name = "txtPapIng"
        '
        'lblPapFracIng
        '
        Me.lblPapFracIng.Location = New System.Drawing.Point(262, 283)
        Me.lblPapFracIng.Size = New System.Drawing.Size(105, 13)
        Me.lblPapFracIng.Text = "PAP. FRAC. ING.:"
        Me.lblPapFracIng.Name = "lblPapFracIng"
        '
        'txtPapFracIng
        '
        Me.txtPapFracIng.BackColor = System.Drawing.SystemColors.Info
        Me.txtPapFracIng.Location = New System.Drawing.Point(372, 280)
        Me.txtPapFracIng.Size = New System.Drawing.Size(130, 20)
        Me.txtPapFracIng.TabIndex = 39
        Me.txtPapFracIng.Name = "txtPapFracIng"
        '
        'lblPapXErro
        '
        Me.lblPapXErro.Location = New System.Drawing.Point(512, 283)
        Me.lblPapXErro.Size = New System.Drawing.Size(105, 13)
        Me.lblPapXErro.Text = "PAP. X ERRO.:"
        Me.lblPapXErro.Name = "lblPapXErro"
        '
        'txtPapXErro
        '
        Me.txtPapXErro.BackColor = System.Drawing.SystemColors.Info
        Me.txtPapXErro.Location = New System.Drawing.Point(622, 280)
        Me.txtPapXErro.Size = New System.Drawing.Size(130, 20)
        Me.txtPapXErro.TabIndex = 40
        Me.txtPapXErro.Name = "txtPapXErro"
        '
        'lblProveedor
        '
        Me.lblProveedor.Location = New System.Drawing.Point(762, 283)
        Me.lblProveedor.Size = New System.Drawing.Size(105, 13)
        Me.lblProveedor.Text = "PROVEEDOR:"
        Me.lblProveedor.Name = "lblProveedor"
        '
        'txtProveedor
        '
        Me.txtProveedor.BackColor = System.Drawing.SystemColors.Info
        Me.txtProveedor.Location = New System.Drawing.Point(872, 280)
        Me.txtProveedor.Size = New System.Drawing.Size(130, 20)
        Me.txtProveedor.TabIndex = 41
        Me.txtProveedor.Name = "txtProveedor"
        '
        'lblStock
        '
        Me.lblStock.Location = New System.Drawing.Point(12, 309)
        Me.lblStock.Size = New System.Drawing.Size(105, 13)
        Me.lblStock.Text = "STOCK:"
        Me.lblStock.Name = "lblStock"
        '
        'txtStock
        '
        Me.txtStock.BackColor = System.Drawing.SystemColors.Info
        Me.txtStock.Location = New System.Drawing.Point(122, 306)
        Me.txtStock.Size = New System.Drawing.Size(130, 20)
        Me.txtStock.TabIndex = 42
        Me.txtStock.Name = "txtStock"
        '
        'lblCbm
        '
        Me.lblCbm.Location = New System.Drawing.Point(262, 309)
        Me.lblCbm.Size = New System.Drawing.Size(105, 13)
        Me.lblCbm.Text = "CBM:"
        Me.lblCbm.Name = "lblCbm"
        '
        'txtCbm
        '
        Me.txtCbm.BackColor = System.Drawing.SystemColors.Info
        Me.txtCbm.Location = New System.Drawing.Point(372, 306)
        Me.txtCbm.Size = New System.Drawing.Size(130, 20)
        Me.txtCbm.TabIndex = 43
        Me.txtCbm.Name = "txtCbm"
        '
        'lblTonelada
        '
        Me.lblTonelada.Location = New System.Drawing.Point(512, 309)
        Me.lblTonelada.Size = New System.Drawing.Size(105, 13)
        Me.lblTonelada.Text = "TONELADA:"
        Me.lblTonelada.Name = "lblTonelada"
        '
        'txtTonelada
        '
        Me.txtTonelada.BackColor = System.Drawing.SystemColors.Info
        Me.txtTonelada.Location = New System.Drawing.Point(622, 306)
        Me.txtTonelada.Size = New System.Drawing.Size(130, 20)
        Me.txtTonelada.TabIndex = 44
        Me.txtTonelada.Name = "txtTonelada"
        '
        'lblCostos
        '
        Me.lblCostos.Location = New System.Drawing.Point(12, 343)
        Me.lblCostos.Size = New System.Drawing.Size(105, 13)
        Me.lblCostos.Text = "COSTOS:"
        Me.lblCostos.Name = "lblCostos"
        '
        'dgvCostos
        '
        Me.dgvCostos.AllowUserToAddRows = False
        Me.dgvCostos.AllowUserToDeleteRows = False
        Me.dgvCostos.RowHeadersVisible = False
        Me.dgvCostos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvCostos.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.CODIGO, Me.DESCRIPCION, Me.MONTO})
        Me.dgvCostos.Location = New System.Drawing.Point(12, 360)
        Me.dgvCostos.Size = New System.Drawing.Size(620, 170)
        Me.dgvCostos.TabIndex = 45
        Me.dgvCostos.Name = "dgvCostos"
        '
        'CODIGO
        '
        Me.CODIGO.HeaderText = "CÓDIGO"
        Me.CODIGO.Name = "CODIGO"
        Me.CODIGO.ReadOnly = True
        Me.CODIGO.Width = 80
        '
        'DESCRIPCION
        '
        Me.DESCRIPCION.HeaderText = "DESCRIPCIÓN"
        Me.DESCRIPCION.Name = "DESCRIPCION"
        Me.DESCRIPCION.ReadOnly = True
        Me.DESCRIPCION.Width = 400
        '
        'MONTO
        '
        Me.MONTO.HeaderText = "MONTO"
        Me.MONTO.Name = "MONTO"
        Me.MONTO.Width = 120
        '
        'cmdGuardar
        '
        Me.cmdGuardar.Location = New System.Drawing.Point(660, 360)
        Me.cmdGuardar.Size = New System.Drawing.Size(120, 30)
        Me.cmdGuardar.Text = "GUARDAR"
        Me.cmdGuardar.UseVisualStyleBackColor = True
        Me.cmdGuardar.TabIndex = 46
        Me.cmdGuardar.Name = "cmdGuardar"
        '
        'cmdEliminar
        '
        Me.cmdEliminar.Location = New System.Drawing.Point(800, 360)
        Me.cmdEliminar.Size = New System.Drawing.Size(120, 30)
        Me.cmdEliminar.Text = "ELIMINAR"
        Me.cmdEliminar.UseVisualStyleBackColor = True
        Me.cmdEliminar.TabIndex = 47
        Me.cmdEliminar.Name = "cmdEliminar"
        '
        'cmdImprimir
        '
        Me.cmdImprimir.Location = New System.Drawing.Point(660, 405)
        Me.cmdImprimir.Size = New System.Drawing.Size(120, 30)
        Me.cmdImprimir.Text = "IMPRIMIR"
        Me.cmdImprimir.UseVisualStyleBackColor = True
        Me.cmdImprimir.TabIndex = 48
        Me.cmdImprimir.Name = "cmdImprimir"
        '
        'chkDeposito
        '
        Me.chkDeposito.Location = New System.Drawing.Point(800, 405)
        Me.chkDeposito.Size = New System.Drawing.Size(100, 17)
        Me.chkDeposito.Text = "DEPOSITO"
        Me.chkDeposito.UseVisualStyleBackColor = True
        Me.chkDeposito.TabIndex = 49
        Me.chkDeposito.Name = "chkDeposito"
        '
        'chkAduana
        '
        Me.chkAduana.Location = New System.Drawing.Point(800, 425)
        Me.chkAduana.Size = New System.Drawing.Size(100, 17)
        Me.chkAduana.Text = "ADUANA"
        Me.chkAduana.UseVisualStyleBackColor = True
        Me.chkAduana.TabIndex = 50
        Me.chkAduana.Name = "chkAduana"
        '
        'cmdPDF
        '
        Me.cmdPDF.Location = New System.Drawing.Point(660, 450)
        Me.cmdPDF.Size = New System.Drawing.Size(120, 30)
        Me.cmdPDF.Text = "PDF"
        Me.cmdPDF.UseVisualStyleBackColor = True
        Me.cmdPDF.TabIndex = 51
        Me.cmdPDF.Name = "cmdPDF"
        '
        'cmdCostos
        '
        Me.cmdCostos.Location = New System.Drawing.Point(800, 450)
        Me.cmdCostos.Size = New System.Drawing.Size(120, 30)
        Me.cmdCostos.Text = "COSTOS"
        Me.cmdCostos.UseVisualStyleBackColor = True
        Me.cmdCostos.TabIndex = 52
        Me.cmdCostos.Name = "cmdCostos"
        '
        'documento
        '
        '
        'frmRemito
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1010, 550)
        Me.Controls.Add(Me.cmdCostos)
        Me.Controls.Add(Me.cmdPDF)
        Me.Controls.Add(Me.chkAduana)
        Me.Controls.Add(Me.chkDeposito)
        Me.Controls.Add(Me.cmdImprimir)
        Me.Controls.Add(Me.cmdEliminar)
        Me.Controls.Add(Me.cmdGuardar)
        Me.Controls.Add(Me.dgvCostos)
        Me.Controls.Add(Me.lblCostos)
        Me.Controls.Add(Me.txtTonelada)
        Me.Controls.Add(Me.lblTonelada)
        Me.Controls.Add(Me.txtCbm)
        Me.Controls.Add(Me.lblCbm)
        Me.Controls.Add(Me.txtStock)
        Me.Controls.Add(Me.lblStock)
        Me.Controls.Add(Me.txtProveedor)
        Me.Controls.Add(Me.lblProveedor)
        Me.Controls.Add(Me.txtPapXErro)
        Me.Controls.Add(Me.lblPapXErro)
        Me.Controls.Add(Me.txtPapFracIng)
        Me.Controls.Add(Me.lblPapFracIng)
        Me.Controls.Add(Me.txtPapIng)
        Me.Controls.Add(Me.lblPapIng)
        Me.Controls.Add(Me.txtSector)
        Me.Controls.Add(Me.lblSector)
        Me.Controls.Add(Me.txtDetalle)
        Me.Controls.Add(Me.lblDetalle)
        Me.Controls.Add(Me.txtMateriales)
        Me.Controls.Add(Me.lblMateriales)
        Me.Controls.Add(Me.txtTareas)
        Me.Controls.Add(Me.lblTareas)
        Me.Controls.Add(Me.txtPersonal)
        Me.Controls.Add(Me.lblPersonal)
        Me.Controls.Add(Me.txtHorasTrabajadas)
        Me.Controls.Add(Me.lblHorasTrabajadas)
        Me.Controls.Add(Me.txtTiempoCarga)
        Me.Controls.Add(Me.lblTiempoCarga)
        Me.Controls.Add(Me.txtElevador)
        Me.Controls.Add(Me.lblElevador)
        Me.Controls.Add(Me.txtTrasbordo)
        Me.Controls.Add(Me.lblTrasbordo)
        Me.Controls.Add(Me.txtPersonalPiso)
        Me.Controls.Add(Me.lblPersonalPiso)
        Me.Controls.Add(Me.txtPersonalCarga)
        Me.Controls.Add(Me.lblPersonalCarga)
        Me.Controls.Add(Me.txtNombre)
        Me.Controls.Add(Me.lblNombre)
        Me.Controls.Add(Me.txtRemolque)
        Me.Controls.Add(Me.lblRemolque)
        Me.Controls.Add(Me.txtMatricula)
        Me.Controls.Add(Me.lblMatricula)
        Me.Controls.Add(Me.txtTransporte)
        Me.Controls.Add(Me.lblTransporte)
        Me.Controls.Add(Me.txtHoraSalida)
        Me.Controls.Add(Me.lblHoraSalida)
        Me.Controls.Add(Me.txtHoraEntrada)
        Me.Controls.Add(Me.lblHoraEntrada)
        Me.Controls.Add(Me.txtHoraHabilitacion)
        Me.Controls.Add(Me.lblHoraHabilitacion)
        Me.Controls.Add(Me.txtHabilitacion)
        Me.Controls.Add(Me.lblHabilitacion)
        Me.Controls.Add(Me.txtPsto)
        Me.Controls.Add(Me.lblPsto)
        Me.Controls.Add(Me.txtCont)
        Me.Controls.Add(Me.lblCont)
        Me.Controls.Add(Me.txtValor)
        Me.Controls.Add(Me.lblValor)
        Me.Controls.Add(Me.txtKilos)
        Me.Controls.Add(Me.lblKilos)
        Me.Controls.Add(Me.txtUnidades)
        Me.Controls.Add(Me.lblUnidades)
        Me.Controls.Add(Me.txtBultos)
        Me.Controls.Add(Me.lblBultos)
        Me.Controls.Add(Me.txtDomicilio)
        Me.Controls.Add(Me.lblDomicilio)
        Me.Controls.Add(Me.txtDestino)
        Me.Controls.Add(Me.lblDestino)
        Me.Controls.Add(Me.txtDescripcion)
        Me.Controls.Add(Me.lblDescripcion)
        Me.Controls.Add(Me.txtFolio)
        Me.Controls.Add(Me.lblFolio)
        Me.Controls.Add(Me.txtReferencia)
        Me.Controls.Add(Me.lblReferencia)
        Me.Controls.Add(Me.txtFactura)
        Me.Controls.Add(Me.lblFactura)
        Me.Controls.Add(Me.txtDua)
        Me.Controls.Add(Me.lblDua)
        Me.Controls.Add(Me.cboEmpresa)
        Me.Controls.Add(Me.lblEmpresa)
        Me.Controls.Add(Me.cboSres)
        Me.Controls.Add(Me.lblSres)
        Me.Controls.Add(Me.cboMes)
        Me.Controls.Add(Me.lblMes)
        Me.Controls.Add(Me.cboTipo)
        Me.Controls.Add(Me.lblTipo)
        Me.Controls.Add(Me.txtId)
        Me.Controls.Add(Me.lblId)
        Me.Controls.Add(Me.txtFecha)
        Me.Controls.Add(Me.lblFecha)
        Me.Name = "frmRemito"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Remito"
        CType(Me.dgvCostos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblFecha As System.Windows.Forms.Label
    Friend WithEvents txtFecha As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblId As System.Windows.Forms.Label
    Friend WithEvents txtId As System.Windows.Forms.TextBox
    Friend WithEvents lblTipo As System.Windows.Forms.Label
    Friend WithEvents cboTipo As System.Windows.Forms.ComboBox
    Friend WithEvents lblMes As System.Windows.Forms.Label
    Friend WithEvents cboMes As System.Windows.Forms.ComboBox
    Friend WithEvents lblSres As System.Windows.Forms.Label
    Friend WithEvents cboSres As System.Windows.Forms.ComboBox
    Friend WithEvents lblEmpresa As System.Windows.Forms.Label
    Friend WithEvents cboEmpresa As System.Windows.Forms.ComboBox
    Friend WithEvents lblDua As System.Windows.Forms.Label
    Friend WithEvents txtDua As System.Windows.Forms.TextBox
    Friend WithEvents lblFactura As System.Windows.Forms.Label
    Friend WithEvents txtFactura As System.Windows.Forms.TextBox
    Friend WithEvents lblReferencia As System.Windows.Forms.Label
    Friend WithEvents txtReferencia As System.Windows.Forms.TextBox
    Friend WithEvents lblFolio As System.Windows.Forms.Label
    Friend WithEvents txtFolio As System.Windows.Forms.TextBox
    Friend WithEvents lblDescripcion As System.Windows.Forms.Label
    Friend WithEvents txtDescripcion As System.Windows.Forms.TextBox
    Friend WithEvents lblDestino As System.Windows.Forms.Label
    Friend WithEvents txtDestino As System.Windows.Forms.TextBox
    Friend WithEvents lblDomicilio As System.Windows.Forms.Label
    Friend WithEvents txtDomicilio As System.Windows.Forms.TextBox
    Friend WithEvents lblBultos As System.Windows.Forms.Label
    Friend WithEvents txtBultos As System.Windows.Forms.TextBox
    Friend WithEvents lblUnidades As System.Windows.Forms.Label
    Friend WithEvents txtUnidades As System.Windows.Forms.TextBox
    Friend WithEvents lblKilos As System.Windows.Forms.Label
    Friend WithEvents txtKilos As System.Windows.Forms.TextBox
    Friend WithEvents lblValor As System.Windows.Forms.Label
    Friend WithEvents txtValor As System.Windows.Forms.TextBox
    Friend WithEvents lblCont As System.Windows.Forms.Label
    Friend WithEvents txtCont As System.Windows.Forms.TextBox
    Friend WithEvents lblPsto As System.Windows.Forms.Label
    Friend WithEvents txtPsto As System.Windows.Forms.TextBox
    Friend WithEvents lblHabilitacion As System.Windows.Forms.Label
    Friend WithEvents txtHabilitacion As System.Windows.Forms.TextBox
    Friend WithEvents lblHoraHabilitacion As System.Windows.Forms.Label
    Friend WithEvents txtHoraHabilitacion As System.Windows.Forms.TextBox
    Friend WithEvents lblHoraEntrada As System.Windows.Forms.Label
    Friend WithEvents txtHoraEntrada As System.Windows.Forms.TextBox
    Friend WithEvents lblHoraSalida As System.Windows.Forms.Label
    Friend WithEvents txtHoraSalida As System.Windows.Forms.TextBox
    Friend WithEvents lblTransporte As System.Windows.Forms.Label
    Friend WithEvents txtTransporte As System.Windows.Forms.TextBox
    Friend WithEvents lblMatricula As System.Windows.Forms.Label
    Friend WithEvents txtMatricula As System.Windows.Forms.TextBox
    Friend WithEvents lblRemolque As System.Windows.Forms.Label
    Friend WithEvents txtRemolque As System.Windows.Forms.TextBox
    Friend WithEvents lblNombre As System.Windows.Forms.Label
    Friend WithEvents txtNombre As System.Windows.Forms.TextBox
    Friend WithEvents lblPersonalCarga As System.Windows.Forms.Label
    Friend WithEvents txtPersonalCarga As System.Windows.Forms.TextBox
    Friend WithEvents lblPersonalPiso As System.Windows.Forms.Label
    Friend WithEvents txtPersonalPiso As System.Windows.Forms.TextBox
    Friend WithEvents lblTrasbordo As System.Windows.Forms.Label
    Friend WithEvents txtTrasbordo As System.Windows.Forms.TextBox
    Friend WithEvents lblElevador As System.Windows.Forms.Label
    Friend WithEvents txtElevador As System.Windows.Forms.TextBox
    Friend WithEvents lblTiempoCarga As System.Windows.Forms.Label
    Friend WithEvents txtTiempoCarga As System.Windows.Forms.TextBox
    Friend WithEvents lblHorasTrabajadas As System.Windows.Forms.Label
    Friend WithEvents txtHorasTrabajadas As System.Windows.Forms.TextBox
    Friend WithEvents lblPersonal As System.Windows.Forms.Label
    Friend WithEvents txtPersonal As System.Windows.Forms.TextBox
    Friend WithEvents lblTareas As System.Windows.Forms.Label
    Friend WithEvents txtTareas As System.Windows.Forms.TextBox
    Friend WithEvents lblMateriales As System.Windows.Forms.Label
    Friend WithEvents txtMateriales As System.Windows.Forms.TextBox
    Friend WithEvents lblDetalle As System.Windows.Forms.Label
    Friend WithEvents txtDetalle As System.Windows.Forms.TextBox
    Friend WithEvents lblSector As System.Windows.Forms.Label
    Friend WithEvents txtSector As System.Windows.Forms.TextBox
    Friend WithEvents lblPapIng As System.Windows.Forms.Label
    Friend WithEvents txtPapIng As System.Windows.Forms.TextBox
    Friend WithEvents lblPapFracIng As System.Windows.Forms.Label
    Friend WithEvents txtPapFracIng As System.Windows.Forms.TextBox
    Friend WithEvents lblPapXErro As System.Windows.Forms.Label
    Friend WithEvents txtPapXErro As System.Windows.Forms.TextBox
    Friend WithEvents lblProveedor As System.Windows.Forms.Label
    Friend WithEvents txtProveedor As System.Windows.Forms.TextBox
    Friend WithEvents lblStock As System.Windows.Forms.Label
    Friend WithEvents txtStock As System.Windows.Forms.TextBox
    Friend WithEvents lblCbm As System.Windows.Forms.Label
    Friend WithEvents txtCbm As System.Windows.Forms.TextBox
    Friend WithEvents lblTonelada As System.Windows.Forms.Label
    Friend WithEvents txtTonelada As System.Windows.Forms.TextBox
    Friend WithEvents lblCostos As System.Windows.Forms.Label
    Friend WithEvents dgvCostos As System.Windows.Forms.DataGridView
    Friend WithEvents CODIGO As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DESCRIPCION As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MONTO As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cmdGuardar As System.Windows.Forms.Button
    Friend WithEvents cmdEliminar As System.Windows.Forms.Button
    Friend WithEvents cmdImprimir As System.Windows.Forms.Button
    Friend WithEvents chkDeposito As System.Windows.Forms.CheckBox
    Friend WithEvents chkAduana As System.Windows.Forms.CheckBox
    Friend WithEvents cmdPDF As System.Windows.Forms.Button
    Friend WithEvents cmdCostos As System.Windows.Forms.Button
    Friend WithEvents documento As System.Drawing.Printing.PrintDocument
End Class
