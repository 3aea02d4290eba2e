<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class VentanaConcatenarArchivos
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(VentanaConcatenarArchivos))
        Me.ListaArchivosConcatenar = New System.Windows.Forms.ListView()
        Me.Archivos = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.BotonBorrarLista = New System.Windows.Forms.Button()
        Me.BotonOrdenacion = New System.Windows.Forms.Button()
        Me.BotonConcatenar = New System.Windows.Forms.Button()
        Me.ListaBorrar = New System.Windows.Forms.ListView()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'ListaArchivosConcatenar
        '
        Me.ListaArchivosConcatenar.Alignment = System.Windows.Forms.ListViewAlignment.[Default]
        Me.ListaArchivosConcatenar.AllowDrop = True
        Me.ListaArchivosConcatenar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListaArchivosConcatenar.AutoArrange = False
        Me.ListaArchivosConcatenar.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Archivos})
        Me.ListaArchivosConcatenar.FullRowSelect = True
        Me.ListaArchivosConcatenar.GridLines = True
        Me.ListaArchivosConcatenar.HideSelection = False
        Me.ListaArchivosConcatenar.LabelWrap = False
        Me.ListaArchivosConcatenar.Location = New System.Drawing.Point(49, 0)
        Me.ListaArchivosConcatenar.Name = "ListaArchivosConcatenar"
        Me.ListaArchivosConcatenar.Size = New System.Drawing.Size(492, 353)
        Me.ListaArchivosConcatenar.TabIndex = 0
        Me.ListaArchivosConcatenar.UseCompatibleStateImageBehavior = False
        Me.ListaArchivosConcatenar.View = System.Windows.Forms.View.Details
        '
        'Archivos
        '
        Me.Archivos.Text = "Orden de los archivos:"
        Me.Archivos.Width = 480
        '
        'BotonBorrarLista
        '
        Me.BotonBorrarLista.BackgroundImage = Global.SelreLia.My.Resources.Resources.limpiador
        Me.BotonBorrarLista.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BotonBorrarLista.Location = New System.Drawing.Point(0, 21)
        Me.BotonBorrarLista.Name = "BotonBorrarLista"
        Me.BotonBorrarLista.Size = New System.Drawing.Size(45, 45)
        Me.BotonBorrarLista.TabIndex = 4
        Me.BotonBorrarLista.UseVisualStyleBackColor = True
        '
        'BotonOrdenacion
        '
        Me.BotonOrdenacion.BackgroundImage = Global.SelreLia.My.Resources.Resources.flechasparriba
        Me.BotonOrdenacion.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BotonOrdenacion.Location = New System.Drawing.Point(0, 72)
        Me.BotonOrdenacion.Name = "BotonOrdenacion"
        Me.BotonOrdenacion.Size = New System.Drawing.Size(45, 45)
        Me.BotonOrdenacion.TabIndex = 3
        Me.BotonOrdenacion.UseVisualStyleBackColor = True
        '
        'BotonConcatenar
        '
        Me.BotonConcatenar.BackgroundImage = Global.SelreLia.My.Resources.Resources.Currarselo
        Me.BotonConcatenar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BotonConcatenar.Location = New System.Drawing.Point(0, 123)
        Me.BotonConcatenar.Name = "BotonConcatenar"
        Me.BotonConcatenar.Size = New System.Drawing.Size(45, 45)
        Me.BotonConcatenar.TabIndex = 2
        Me.BotonConcatenar.UseVisualStyleBackColor = True
        '
        'ListaBorrar
        '
        Me.ListaBorrar.AllowDrop = True
        Me.ListaBorrar.BackgroundImage = Global.SelreLia.My.Resources.Resources.papelera_eliminar
        Me.ListaBorrar.Location = New System.Drawing.Point(0, 174)
        Me.ListaBorrar.Name = "ListaBorrar"
        Me.ListaBorrar.Size = New System.Drawing.Size(45, 45)
        Me.ListaBorrar.TabIndex = 1
        Me.ListaBorrar.UseCompatibleStateImageBehavior = False
        '
        'Timer1
        '
        Me.Timer1.Interval = 65
        '
        'VentanaConcatenarArchivos
        '
        Me.AllowDrop = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(542, 353)
        Me.Controls.Add(Me.BotonBorrarLista)
        Me.Controls.Add(Me.BotonOrdenacion)
        Me.Controls.Add(Me.BotonConcatenar)
        Me.Controls.Add(Me.ListaBorrar)
        Me.Controls.Add(Me.ListaArchivosConcatenar)
        Me.HelpButton = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "VentanaConcatenarArchivos"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Concatenar archivos"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ListaArchivosConcatenar As System.Windows.Forms.ListView
    Friend WithEvents Archivos As System.Windows.Forms.ColumnHeader
    Friend WithEvents ListaBorrar As System.Windows.Forms.ListView
    Friend WithEvents BotonConcatenar As System.Windows.Forms.Button
    Friend WithEvents BotonOrdenacion As System.Windows.Forms.Button
    Friend WithEvents BotonBorrarLista As System.Windows.Forms.Button
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
End Class
