<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.ToolStripSplitButton1 = New System.Windows.Forms.ToolStripDropDownButton
        Me.InformationenZuVerzeichnisHinzufügenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AssistentFürMehrereMoviesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripDropDownButton
        Me.mnuNewCollection = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuNewCollectionFromFiles = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuNewCollectionFromSelection = New System.Windows.Forms.ToolStripMenuItem
        Me.SammlungenZusammenführenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SammlungöffnenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SammlungSpeichernunterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.EigenschaftenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuCollections = New System.Windows.Forms.ToolStripDropDownButton
        Me.SammlungenVergleichenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuExit = New System.Windows.Forms.ToolStripButton
        Me.mnuPreferences = New System.Windows.Forms.ToolStripButton
        Me.mnuAbout = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton
        Me.mnuSelection = New System.Windows.Forms.ToolStripDropDownButton
        Me.AlleAbwählenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AuswahlUmkehrenToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuSearch = New System.Windows.Forms.ToolStripLabel
        Me.mnuTextSearch = New System.Windows.Forms.ToolStripTextBox
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuVLC = New System.Windows.Forms.ToolStripButton
        Me.mnuShowInExplore = New System.Windows.Forms.ToolStripButton
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.lblStatus = New System.Windows.Forms.ToolStripStatusLabel
        Me.pgbStatus = New System.Windows.Forms.ToolStripProgressBar
        Me.lblState = New System.Windows.Forms.ToolStripStatusLabel
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AusgewählteVerzeichnisseKopierenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AuswahlUmkehrenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AuswahlAufhebenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ListView1 = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader5 = New System.Windows.Forms.ColumnHeader
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.ToolStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSplitButton1, Me.ToolStripButton2, Me.mnuCollections, Me.mnuExit, Me.mnuPreferences, Me.mnuAbout, Me.ToolStripSeparator2, Me.ToolStripButton1, Me.mnuSelection, Me.ToolStripSeparator3, Me.mnuSearch, Me.mnuTextSearch, Me.ToolStripSeparator4, Me.mnuVLC, Me.mnuShowInExplore})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(867, 39)
        Me.ToolStrip1.TabIndex = 0
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripSplitButton1
        '
        Me.ToolStripSplitButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripSplitButton1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.InformationenZuVerzeichnisHinzufügenToolStripMenuItem, Me.AssistentFürMehrereMoviesToolStripMenuItem})
        Me.ToolStripSplitButton1.Image = CType(resources.GetObject("ToolStripSplitButton1.Image"), System.Drawing.Image)
        Me.ToolStripSplitButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripSplitButton1.Name = "ToolStripSplitButton1"
        Me.ToolStripSplitButton1.Size = New System.Drawing.Size(45, 36)
        Me.ToolStripSplitButton1.Text = "MovieInformationen"
        '
        'InformationenZuVerzeichnisHinzufügenToolStripMenuItem
        '
        Me.InformationenZuVerzeichnisHinzufügenToolStripMenuItem.Image = CType(resources.GetObject("InformationenZuVerzeichnisHinzufügenToolStripMenuItem.Image"), System.Drawing.Image)
        Me.InformationenZuVerzeichnisHinzufügenToolStripMenuItem.Name = "InformationenZuVerzeichnisHinzufügenToolStripMenuItem"
        Me.InformationenZuVerzeichnisHinzufügenToolStripMenuItem.Size = New System.Drawing.Size(315, 38)
        Me.InformationenZuVerzeichnisHinzufügenToolStripMenuItem.Text = "OFDB-Informationen zu Verzeichnis hinzufügen"
        '
        'AssistentFürMehrereMoviesToolStripMenuItem
        '
        Me.AssistentFürMehrereMoviesToolStripMenuItem.Image = CType(resources.GetObject("AssistentFürMehrereMoviesToolStripMenuItem.Image"), System.Drawing.Image)
        Me.AssistentFürMehrereMoviesToolStripMenuItem.Name = "AssistentFürMehrereMoviesToolStripMenuItem"
        Me.AssistentFürMehrereMoviesToolStripMenuItem.Size = New System.Drawing.Size(299, 22)
        Me.AssistentFürMehrereMoviesToolStripMenuItem.Text = "Assistent für mehrere Movies"
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuNewCollection, Me.SammlungenZusammenführenToolStripMenuItem, Me.SammlungöffnenToolStripMenuItem, Me.SammlungSpeichernunterToolStripMenuItem, Me.ToolStripSeparator1, Me.EigenschaftenToolStripMenuItem})
        Me.ToolStripButton2.Image = CType(resources.GetObject("ToolStripButton2.Image"), System.Drawing.Image)
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(45, 36)
        Me.ToolStripButton2.Text = "Sammlung öffnen"
        '
        'mnuNewCollection
        '
        Me.mnuNewCollection.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuNewCollectionFromFiles, Me.mnuNewCollectionFromSelection})
        Me.mnuNewCollection.Image = CType(resources.GetObject("mnuNewCollection.Image"), System.Drawing.Image)
        Me.mnuNewCollection.Name = "mnuNewCollection"
        Me.mnuNewCollection.Size = New System.Drawing.Size(231, 38)
        Me.mnuNewCollection.Text = "Sammlung &erstellen"
        '
        'mnuNewCollectionFromFiles
        '
        Me.mnuNewCollectionFromFiles.Image = CType(resources.GetObject("mnuNewCollectionFromFiles.Image"), System.Drawing.Image)
        Me.mnuNewCollectionFromFiles.Name = "mnuNewCollectionFromFiles"
        Me.mnuNewCollectionFromFiles.Size = New System.Drawing.Size(200, 38)
        Me.mnuNewCollectionFromFiles.Text = "Von MovieInfo-Dateien"
        Me.mnuNewCollectionFromFiles.ToolTipText = "Durchsucht einen Verzeichnisbaum und erstellt daraus eine Movie-Sammlung"
        '
        'mnuNewCollectionFromSelection
        '
        Me.mnuNewCollectionFromSelection.Image = CType(resources.GetObject("mnuNewCollectionFromSelection.Image"), System.Drawing.Image)
        Me.mnuNewCollectionFromSelection.Name = "mnuNewCollectionFromSelection"
        Me.mnuNewCollectionFromSelection.Size = New System.Drawing.Size(200, 38)
        Me.mnuNewCollectionFromSelection.Text = "Von Auswahl"
        Me.mnuNewCollectionFromSelection.ToolTipText = "Erstellt eine Movie-Sammlung aus der aktuellen Auswahl"
        '
        'SammlungenZusammenführenToolStripMenuItem
        '
        Me.SammlungenZusammenführenToolStripMenuItem.Image = CType(resources.GetObject("SammlungenZusammenführenToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SammlungenZusammenführenToolStripMenuItem.Name = "SammlungenZusammenführenToolStripMenuItem"
        Me.SammlungenZusammenführenToolStripMenuItem.Size = New System.Drawing.Size(231, 38)
        Me.SammlungenZusammenführenToolStripMenuItem.Text = "Sammlung hinzufügen ..."
        Me.SammlungenZusammenführenToolStripMenuItem.ToolTipText = "Fügt eine Movie-Sammlung zur geöffneten Sammlung hinzu."
        '
        'SammlungöffnenToolStripMenuItem
        '
        Me.SammlungöffnenToolStripMenuItem.Image = CType(resources.GetObject("SammlungöffnenToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SammlungöffnenToolStripMenuItem.Name = "SammlungöffnenToolStripMenuItem"
        Me.SammlungöffnenToolStripMenuItem.Size = New System.Drawing.Size(231, 38)
        Me.SammlungöffnenToolStripMenuItem.Text = "Sammlung &öffnen ..."
        Me.SammlungöffnenToolStripMenuItem.ToolTipText = "Lädt eine Movie-Sammlung aus einer Datei."
        '
        'SammlungSpeichernunterToolStripMenuItem
        '
        Me.SammlungSpeichernunterToolStripMenuItem.Image = CType(resources.GetObject("SammlungSpeichernunterToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SammlungSpeichernunterToolStripMenuItem.Name = "SammlungSpeichernunterToolStripMenuItem"
        Me.SammlungSpeichernunterToolStripMenuItem.Size = New System.Drawing.Size(231, 38)
        Me.SammlungSpeichernunterToolStripMenuItem.Text = "Sammlung speichern &unter ..."
        Me.SammlungSpeichernunterToolStripMenuItem.ToolTipText = "Speichert die aktuelle Movie-Sammlung in eine XML-Datei"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(212, 6)
        '
        'EigenschaftenToolStripMenuItem
        '
        Me.EigenschaftenToolStripMenuItem.Enabled = False
        Me.EigenschaftenToolStripMenuItem.Image = CType(resources.GetObject("EigenschaftenToolStripMenuItem.Image"), System.Drawing.Image)
        Me.EigenschaftenToolStripMenuItem.Name = "EigenschaftenToolStripMenuItem"
        Me.EigenschaftenToolStripMenuItem.Size = New System.Drawing.Size(231, 38)
        Me.EigenschaftenToolStripMenuItem.Text = "E&igenschaften"
        '
        'mnuCollections
        '
        Me.mnuCollections.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.mnuCollections.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SammlungenVergleichenToolStripMenuItem})
        Me.mnuCollections.Image = CType(resources.GetObject("mnuCollections.Image"), System.Drawing.Image)
        Me.mnuCollections.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnuCollections.Name = "mnuCollections"
        Me.mnuCollections.Size = New System.Drawing.Size(45, 36)
        Me.mnuCollections.Text = "Sammlungen"
        '
        'SammlungenVergleichenToolStripMenuItem
        '
        Me.SammlungenVergleichenToolStripMenuItem.Image = CType(resources.GetObject("SammlungenVergleichenToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SammlungenVergleichenToolStripMenuItem.Name = "SammlungenVergleichenToolStripMenuItem"
        Me.SammlungenVergleichenToolStripMenuItem.Size = New System.Drawing.Size(208, 38)
        Me.SammlungenVergleichenToolStripMenuItem.Text = "Sammlungen vergleichen"
        '
        'mnuExit
        '
        Me.mnuExit.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.mnuExit.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.mnuExit.Image = CType(resources.GetObject("mnuExit.Image"), System.Drawing.Image)
        Me.mnuExit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnuExit.Name = "mnuExit"
        Me.mnuExit.Size = New System.Drawing.Size(36, 36)
        Me.mnuExit.Text = "MovieCollector beenden"
        '
        'mnuPreferences
        '
        Me.mnuPreferences.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.mnuPreferences.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.mnuPreferences.Image = CType(resources.GetObject("mnuPreferences.Image"), System.Drawing.Image)
        Me.mnuPreferences.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnuPreferences.Name = "mnuPreferences"
        Me.mnuPreferences.Size = New System.Drawing.Size(36, 36)
        Me.mnuPreferences.Text = "Optionen"
        '
        'mnuAbout
        '
        Me.mnuAbout.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.mnuAbout.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.mnuAbout.Enabled = False
        Me.mnuAbout.Image = CType(resources.GetObject("mnuAbout.Image"), System.Drawing.Image)
        Me.mnuAbout.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnuAbout.Name = "mnuAbout"
        Me.mnuAbout.Size = New System.Drawing.Size(36, 36)
        Me.mnuAbout.Text = "Über MovieCollector"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton1.Image = CType(resources.GetObject("ToolStripButton1.Image"), System.Drawing.Image)
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripButton1.Text = "Auswahl Kopieren"
        '
        'mnuSelection
        '
        Me.mnuSelection.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.mnuSelection.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AlleAbwählenToolStripMenuItem, Me.AuswahlUmkehrenToolStripMenuItem1})
        Me.mnuSelection.Image = CType(resources.GetObject("mnuSelection.Image"), System.Drawing.Image)
        Me.mnuSelection.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnuSelection.Name = "mnuSelection"
        Me.mnuSelection.Size = New System.Drawing.Size(45, 36)
        Me.mnuSelection.Text = "Auswahl"
        '
        'AlleAbwählenToolStripMenuItem
        '
        Me.AlleAbwählenToolStripMenuItem.Image = CType(resources.GetObject("AlleAbwählenToolStripMenuItem.Image"), System.Drawing.Image)
        Me.AlleAbwählenToolStripMenuItem.Name = "AlleAbwählenToolStripMenuItem"
        Me.AlleAbwählenToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.AlleAbwählenToolStripMenuItem.Text = "Alle Abwählen"
        '
        'AuswahlUmkehrenToolStripMenuItem1
        '
        Me.AuswahlUmkehrenToolStripMenuItem1.Image = CType(resources.GetObject("AuswahlUmkehrenToolStripMenuItem1.Image"), System.Drawing.Image)
        Me.AuswahlUmkehrenToolStripMenuItem1.Name = "AuswahlUmkehrenToolStripMenuItem1"
        Me.AuswahlUmkehrenToolStripMenuItem1.Size = New System.Drawing.Size(164, 22)
        Me.AuswahlUmkehrenToolStripMenuItem1.Text = "Auswahl umkehren"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 39)
        '
        'mnuSearch
        '
        Me.mnuSearch.Name = "mnuSearch"
        Me.mnuSearch.Size = New System.Drawing.Size(36, 36)
        Me.mnuSearch.Text = "Suche"
        '
        'mnuTextSearch
        '
        Me.mnuTextSearch.Name = "mnuTextSearch"
        Me.mnuTextSearch.Size = New System.Drawing.Size(100, 39)
        Me.mnuTextSearch.TextBox.MinimumSize = New System.Drawing.Size(100, 0)
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 39)
        '
        'mnuVLC
        '
        Me.mnuVLC.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.mnuVLC.Image = CType(resources.GetObject("mnuVLC.Image"), System.Drawing.Image)
        Me.mnuVLC.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnuVLC.Name = "mnuVLC"
        Me.mnuVLC.Size = New System.Drawing.Size(36, 36)
        Me.mnuVLC.Text = "Mit VLC Media Player abspielen"
        '
        'mnuShowInExplore
        '
        Me.mnuShowInExplore.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.mnuShowInExplore.Enabled = False
        Me.mnuShowInExplore.Image = CType(resources.GetObject("mnuShowInExplore.Image"), System.Drawing.Image)
        Me.mnuShowInExplore.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnuShowInExplore.Name = "mnuShowInExplore"
        Me.mnuShowInExplore.Size = New System.Drawing.Size(36, 36)
        Me.mnuShowInExplore.Text = "Verzeichnis öffnen"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblStatus, Me.pgbStatus, Me.lblState})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 436)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(867, 22)
        Me.StatusStrip1.TabIndex = 1
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'lblStatus
        '
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(35, 17)
        Me.lblStatus.Text = "Bereit"
        '
        'pgbStatus
        '
        Me.pgbStatus.Name = "pgbStatus"
        Me.pgbStatus.Size = New System.Drawing.Size(100, 16)
        Me.pgbStatus.Visible = False
        '
        'lblState
        '
        Me.lblState.Name = "lblState"
        Me.lblState.Size = New System.Drawing.Size(817, 17)
        Me.lblState.Spring = True
        Me.lblState.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AusgewählteVerzeichnisseKopierenToolStripMenuItem, Me.AuswahlUmkehrenToolStripMenuItem, Me.AuswahlAufhebenToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(248, 70)
        '
        'AusgewählteVerzeichnisseKopierenToolStripMenuItem
        '
        Me.AusgewählteVerzeichnisseKopierenToolStripMenuItem.Name = "AusgewählteVerzeichnisseKopierenToolStripMenuItem"
        Me.AusgewählteVerzeichnisseKopierenToolStripMenuItem.Size = New System.Drawing.Size(247, 22)
        Me.AusgewählteVerzeichnisseKopierenToolStripMenuItem.Text = "Ausgewählte Verzeichnisse kopieren"
        '
        'AuswahlUmkehrenToolStripMenuItem
        '
        Me.AuswahlUmkehrenToolStripMenuItem.Name = "AuswahlUmkehrenToolStripMenuItem"
        Me.AuswahlUmkehrenToolStripMenuItem.Size = New System.Drawing.Size(247, 22)
        Me.AuswahlUmkehrenToolStripMenuItem.Text = "Auswahl umkehren"
        '
        'AuswahlAufhebenToolStripMenuItem
        '
        Me.AuswahlAufhebenToolStripMenuItem.Name = "AuswahlAufhebenToolStripMenuItem"
        Me.AuswahlAufhebenToolStripMenuItem.Size = New System.Drawing.Size(247, 22)
        Me.AuswahlAufhebenToolStripMenuItem.Text = "Auswahl aufheben"
        '
        'ListView1
        '
        Me.ListView1.AllowColumnReorder = True
        Me.ListView1.CheckBoxes = True
        Me.ListView1.ContextMenuStrip = Me.ContextMenuStrip1
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader5})
        Me.ListView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListView1.FullRowSelect = True
        Me.ListView1.Location = New System.Drawing.Point(0, 39)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(867, 397)
        Me.ListView1.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.ListView1.TabIndex = 2
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Titel"
        Me.ColumnHeader1.Width = 380
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Jahr"
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Originaltitel"
        Me.ColumnHeader3.Width = 221
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Land"
        Me.ColumnHeader4.Width = 123
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "Grösse"
        Me.ColumnHeader5.Width = 79
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(867, 458)
        Me.Controls.Add(Me.ListView1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmMain"
        Me.Text = "MovieCollector"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents mnuAbout As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuPreferences As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuSearch As System.Windows.Forms.ToolStripLabel
    Friend WithEvents mnuTextSearch As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents lblStatus As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents pgbStatus As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents lblState As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents mnuExit As System.Windows.Forms.ToolStripButton
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents AusgewählteVerzeichnisseKopierenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AuswahlUmkehrenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AuswahlAufhebenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSplitButton1 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents InformationenZuVerzeichnisHinzufügenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AssistentFürMehrereMoviesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCollections As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents SammlungenVergleichenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSelection As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents AlleAbwählenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AuswahlUmkehrenToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuVLC As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuShowInExplore As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents mnuNewCollection As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuNewCollectionFromFiles As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuNewCollectionFromSelection As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SammlungenZusammenführenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SammlungöffnenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SammlungSpeichernunterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents EigenschaftenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
