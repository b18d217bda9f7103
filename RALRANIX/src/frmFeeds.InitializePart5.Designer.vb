Partial Class frmFeeds
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFeeds))
        '
        'C1DockingTabPage2
        '
        Me.C1DockingTabPage2.Name = "C1DockingTabPage2"
        Me.C1DockingTabPage2.TabBackColor = System.Drawing.Color.AliceBlue
        Me.C1DockingTabPage2.TabBackColorSelected = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(108, Byte), Integer))
        Me.C1DockingTabPage2.TabForeColor = System.Drawing.Color.Black
        Me.C1DockingTabPage2.TabForeColorSelected = System.Drawing.Color.Black
        '
        'C1DockingTab2
        '
        Me.C1DockingTab2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.C1DockingTab2.Controls.Add(Me.C1DockingTabPage8)
        Me.C1DockingTab2.Controls.Add(Me.C1DockingTabPage9)
        Me.C1DockingTab2.Controls.Add(Me.C1DockingTabPage10)
        Me.C1DockingTab2.Controls.Add(Me.C1DockingTabPage11)
        resources.ApplyResources(Me.C1DockingTab2, "C1DockingTab2")
        Me.C1DockingTab2.HotTrack = True
        Me.C1DockingTab2.Indent = 0
        Me.C1DockingTab2.Name = "C1DockingTab2"
        Me.C1DockingTab2.Padding = New System.Drawing.Point(2, 3)
        Me.C1DockingTab2.SelectedIndex = 6
        Me.C1DockingTab2.SelectedTabBold = True
        Me.C1DockingTab2.TabAreaSpacing = 3
        Me.C1DockingTab2.TabsSpacing = 0
        Me.C1DockingTab2.VisualStyle = C1.Win.C1Command.VisualStyle.Custom
        Me.C1DockingTab2.VisualStyleBase = C1.Win.C1Command.VisualStyle.Office2007Blue
        '
        'C1DockingTabPage8
        '
        Me.C1DockingTabPage8.BackColor = System.Drawing.Color.AliceBlue
        Me.C1DockingTabPage8.Controls.Add(Me.GroupBox5)
        Me.C1DockingTabPage8.Controls.Add(Me.GroupBox2)
        Me.C1DockingTabPage8.Controls.Add(Me.GroupBox4)
        Me.C1DockingTabPage8.Controls.Add(Me.GroupBox3)
        resources.ApplyResources(Me.C1DockingTabPage8, "C1DockingTabPage8")
        Me.C1DockingTabPage8.Name = "C1DockingTabPage8"
        Me.C1DockingTabPage8.TabBackColor = System.Drawing.Color.AliceBlue
        Me.C1DockingTabPage8.TabBackColorSelected = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(108, Byte), Integer))
        Me.C1DockingTabPage8.TabForeColor = System.Drawing.Color.Black
        Me.C1DockingTabPage8.TabForeColorSelected = System.Drawing.Color.Black
        '
        'C1DockingTabPage9
        '
        Me.C1DockingTabPage9.BackColor = System.Drawing.Color.AliceBlue
        Me.C1DockingTabPage9.Controls.Add(Me.GroupBox8)
        Me.C1DockingTabPage9.Controls.Add(Me.GroupBox6)
        Me.C1DockingTabPage9.Controls.Add(Me.GroupBox7)
        resources.ApplyResources(Me.C1DockingTabPage9, "C1DockingTabPage9")
        Me.C1DockingTabPage9.Name = "C1DockingTabPage9"
        Me.C1DockingTabPage9.TabBackColor = System.Drawing.Color.AliceBlue
        Me.C1DockingTabPage9.TabBackColorSelected = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(108, Byte), Integer))
        Me.C1DockingTabPage9.TabForeColor = System.Drawing.Color.Black
        Me.C1DockingTabPage9.TabForeColorSelected = System.Drawing.Color.Black
        '
        'C1DockingTabPage10
        '
        Me.C1DockingTabPage10.BackColor = System.Drawing.Color.AliceBlue
        Me.C1DockingTabPage10.Controls.Add(Me.GroupBox10)
        Me.C1DockingTabPage10.Controls.Add(Me.GroupBox9)
        resources.ApplyResources(Me.C1DockingTabPage10, "C1DockingTabPage10")
        Me.C1DockingTabPage10.Name = "C1DockingTabPage10"
        Me.C1DockingTabPage10.TabBackColor = System.Drawing.Color.AliceBlue
        Me.C1DockingTabPage10.TabBackColorSelected = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(108, Byte), Integer))
        Me.C1DockingTabPage10.TabForeColor = System.Drawing.Color.Black
        Me.C1DockingTabPage10.TabForeColorSelected = System.Drawing.Color.Black
        '
        'C1DockingTabPage11
        '
        Me.C1DockingTabPage11.BackColor = System.Drawing.Color.AliceBlue
        Me.C1DockingTabPage11.Controls.Add(Me.GroupBox11)
        resources.ApplyResources(Me.C1DockingTabPage11, "C1DockingTabPage11")
        Me.C1DockingTabPage11.Name = "C1DockingTabPage11"
        Me.C1DockingTabPage11.TabBackColor = System.Drawing.Color.AliceBlue
        Me.C1DockingTabPage11.TabBackColorSelected = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(108, Byte), Integer))
        Me.C1DockingTabPage11.TabForeColor = System.Drawing.Color.Black
        Me.C1DockingTabPage11.TabForeColorSelected = System.Drawing.Color.Black
        '
        'C1DockingTabPage3
        '
        Me.C1DockingTabPage3.BackColor = System.Drawing.Color.AliceBlue
        resources.ApplyResources(Me.C1DockingTabPage3, "C1DockingTabPage3")
        Me.C1DockingTabPage3.Name = "C1DockingTabPage3"
        Me.C1DockingTabPage3.TabBackColor = System.Drawing.Color.AliceBlue
        Me.C1DockingTabPage3.TabBackColorSelected = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(108, Byte), Integer))
        Me.C1DockingTabPage3.TabForeColor = System.Drawing.Color.Black
        Me.C1DockingTabPage3.TabForeColorSelected = System.Drawing.Color.Black
        '
        'C1DockingTabPage4
        '
        Me.C1DockingTabPage4.BackColor = System.Drawing.Color.AliceBlue
        Me.C1DockingTabPage4.Controls.Add(Me.GroupBox13)
        Me.C1DockingTabPage4.Controls.Add(Me.GroupBox12)
        resources.ApplyResources(Me.C1DockingTabPage4, "C1DockingTabPage4")
        Me.C1DockingTabPage4.Name = "C1DockingTabPage4"
        Me.C1DockingTabPage4.TabBackColor = System.Drawing.Color.AliceBlue
        Me.C1DockingTabPage4.TabBackColorSelected = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(108, Byte), Integer))
        Me.C1DockingTabPage4.TabForeColor = System.Drawing.Color.Black
        Me.C1DockingTabPage4.TabForeColorSelected = System.Drawing.Color.Black
        '
        'C1DockingTabPage5
        '
        Me.C1DockingTabPage5.BackColor = System.Drawing.Color.AliceBlue
        Me.C1DockingTabPage5.Controls.Add(Me.GroupBox16)
        resources.ApplyResources(Me.C1DockingTabPage5, "C1DockingTabPage5")
        Me.C1DockingTabPage5.Name = "C1DockingTabPage5"
        Me.C1DockingTabPage5.TabBackColor = System.Drawing.Color.AliceBlue
        Me.C1DockingTabPage5.TabBackColorSelected = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(108, Byte), Integer))
        Me.C1DockingTabPage5.TabForeColor = System.Drawing.Color.Black
        Me.C1DockingTabPage5.TabForeColorSelected = System.Drawing.Color.Black
        '
        'GroupBox16
        '
        Me.GroupBox16.Controls.Add(Me.C1SplitContainer3)
        resources.ApplyResources(Me.GroupBox16, "GroupBox16")
        Me.GroupBox16.Name = "GroupBox16"
        Me.GroupBox16.TabStop = False
        '
        'C1SplitContainer3
        '
        Me.C1SplitContainer3.AutoSizeElement = C1.Framework.AutoSizeElement.Both
        Me.C1SplitContainer3.BackColor = System.Drawing.Color.FromArgb(CType(CType(207, Byte), Integer), CType(CType(221, Byte), Integer), CType(CType(238, Byte), Integer))
        resources.ApplyResources(Me.C1SplitContainer3, "C1SplitContainer3")
        Me.C1SplitContainer3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.C1SplitContainer3.Name = "C1SplitContainer3"
        Me.C1SplitContainer3.Panels.Add(Me.C1SplitterPanel5)
        Me.C1SplitContainer3.Panels.Add(Me.C1SplitterPanel6)
        Me.C1SplitContainer3.ToolTipGradient = C1.Win.C1SplitContainer.ToolTipGradient.ForwardDiagonal
        Me.C1SplitContainer3.UseParentVisualStyle = False
        '
        'C1SplitterPanel5
        '
        Me.C1SplitterPanel5.BackColor = System.Drawing.Color.AliceBlue
        Me.C1SplitterPanel5.Controls.Add(Me.dgvFeedProperties_1)
        resources.ApplyResources(Me.C1SplitterPanel5, "C1SplitterPanel5")
        Me.C1SplitterPanel5.KeepRelativeSize = False
        Me.C1SplitterPanel5.Location = New System.Drawing.Point(0, 0)
        Me.C1SplitterPanel5.Name = "C1SplitterPanel5"
        Me.C1SplitterPanel5.Resizable = False
        Me.C1SplitterPanel5.Size = New System.Drawing.Size(305, 522)
        '
        'C1SplitterPanel6
        '
        Me.C1SplitterPanel6.BackColor = System.Drawing.Color.AliceBlue
        Me.C1SplitterPanel6.Controls.Add(Me.dgvFeedProperties_2)
        resources.ApplyResources(Me.C1SplitterPanel6, "C1SplitterPanel6")
        Me.C1SplitterPanel6.KeepRelativeSize = False
        Me.C1SplitterPanel6.Location = New System.Drawing.Point(306, 0)
        Me.C1SplitterPanel6.Name = "C1SplitterPanel6"
        Me.C1SplitterPanel6.Resizable = False
        Me.C1SplitterPanel6.Size = New System.Drawing.Size(282, 522)
        '
        'C1DockingTabPage6
        '
        Me.C1DockingTabPage6.BackColor = System.Drawing.Color.AliceBlue
        Me.C1DockingTabPage6.Controls.Add(Me.GroupBox15)
        Me.C1DockingTabPage6.Controls.Add(Me.GroupBox14)
        Me.C1DockingTabPage6.Controls.Add(Me.GroupBox1)
        resources.ApplyResources(Me.C1DockingTabPage6, "C1DockingTabPage6")
        Me.C1DockingTabPage6.Name = "C1DockingTabPage6"
        Me.C1DockingTabPage6.TabBackColor = System.Drawing.Color.AliceBlue
        Me.C1DockingTabPage6.TabBackColorSelected = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(108, Byte), Integer))
        Me.C1DockingTabPage6.TabForeColor = System.Drawing.Color.Black
        Me.C1DockingTabPage6.TabForeColorSelected = System.Drawing.Color.Black
        '
        'C1DockingTabPage7
        '
        Me.C1DockingTabPage7.BackColor = System.Drawing.Color.AliceBlue
        Me.C1DockingTabPage7.Controls.Add(Me.Panel3)
        resources.ApplyResources(Me.C1DockingTabPage7, "C1DockingTabPage7")
        Me.C1DockingTabPage7.Name = "C1DockingTabPage7"
        Me.C1DockingTabPage7.TabBackColor = System.Drawing.Color.AliceBlue
        Me.C1DockingTabPage7.TabBackColorSelected = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(108, Byte), Integer))
        Me.C1DockingTabPage7.TabForeColor = System.Drawing.Color.Black
        Me.C1DockingTabPage7.TabForeColorSelected = System.Drawing.Color.Black
        '
        'cmsFeedsCollection
        '
        resources.ApplyResources(Me.cmsFeedsCollection, "cmsFeedsCollection")
        Me.cmsFeedsCollection.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.cmsFeedsCollection.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddToRationToolStripMenuItem, Me.RemoveToolStripMenuItem, Me.DuplicateToolStripMenuItem, Me.RenameToolStripMenuItem})
        Me.cmsFeedsCollection.Name = "ContextMenuStrip1"
        '
        'AddToRationToolStripMenuItem
        '
        Me.AddToRationToolStripMenuItem.Image = My.Resources.Resources.vn0023_24
        Me.AddToRationToolStripMenuItem.Name = "AddToRationToolStripMenuItem"
        resources.ApplyResources(Me.AddToRationToolStripMenuItem, "AddToRationToolStripMenuItem")
        '
        'RemoveToolStripMenuItem
        '
        Me.RemoveToolStripMenuItem.Image = My.Resources.Resources.vn0085_24
        Me.RemoveToolStripMenuItem.Name = "RemoveToolStripMenuItem"
        resources.ApplyResources(Me.RemoveToolStripMenuItem, "RemoveToolStripMenuItem")
        '
        'DuplicateToolStripMenuItem
        '
        Me.DuplicateToolStripMenuItem.Image = My.Resources.Resources.nd0065_24
        Me.DuplicateToolStripMenuItem.Name = "DuplicateToolStripMenuItem"
        resources.ApplyResources(Me.DuplicateToolStripMenuItem, "DuplicateToolStripMenuItem")
        '
        'RenameToolStripMenuItem
        '
        Me.RenameToolStripMenuItem.Image = My.Resources.Resources.wi0062_24
        Me.RenameToolStripMenuItem.Name = "RenameToolStripMenuItem"
        resources.ApplyResources(Me.RenameToolStripMenuItem, "RenameToolStripMenuItem")
        '
        'ofdFeeds
        '
        Me.ofdFeeds.DefaultExt = "RNSF"
        resources.ApplyResources(Me.ofdFeeds, "ofdFeeds")
        '
        'frmFeeds
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.Controls.Add(Me.C1SplitContainer1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmFeeds"
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpBx_TDNReferences.ResumeLayout(False)
        Me.grpBx_TDNReferences.PerformLayout()
        Me.grpBx_BasicChemicalAnalyses.ResumeLayout(False)
        Me.grpBx_BasicChemicalAnalyses.PerformLayout()
        Me.grpBx_ProteinAminoAcids.ResumeLayout(False)
        Me.grpBx_ProteinAminoAcids.PerformLayout()
        Me.grpBxSolutionLevel_1.ResumeLayout(False)
        Me.grpBxSolutionLevel_1.PerformLayout()
        CType(Me.NumericUpDown2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpBxSolutionLevel_0.ResumeLayout(False)
        Me.grpBxSolutionLevel_0.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.RALRANIXGroupBox9.ResumeLayout(False)
        Me.RALRANIXGroupBox9.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.RALRANIXGroupBox1.ResumeLayout(False)
        Me.RALRANIXGroupBox1.PerformLayout()
        Me.RALRANIXGroupBox2.ResumeLayout(False)
        Me.RALRANIXGroupBox2.PerformLayout()
        Me.RALRANIXGroupBox4.ResumeLayout(False)
        Me.RALRANIXGroupBox4.PerformLayout()
        Me.RALRANIXGroupBox7.ResumeLayout(False)
        Me.RALRANIXGroupBox7.PerformLayout()
        Me.RALRANIXGroupBox3.ResumeLayout(False)
        Me.RALRANIXGroupBox3.PerformLayout()
        Me.RALRANIXGroupBox8.ResumeLayout(False)
        Me.RALRANIXGroupBox8.PerformLayout()
        Me.RALRANIXGroupBox6.ResumeLayout(False)
        Me.RALRANIXGroupBox6.PerformLayout()
        Me.RALRANIXGroupBox5.ResumeLayout(False)
        Me.RALRANIXGroupBox5.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.RALRANIXGroupBox15.ResumeLayout(False)
        Me.RALRANIXGroupBox15.PerformLayout()
        Me.RALRANIXGroupBox16.ResumeLayout(False)
        Me.RALRANIXGroupBox16.PerformLayout()
        Me.RALRANIXGroupBox25.ResumeLayout(False)
        Me.RALRANIXGroupBox25.PerformLayout()
        Me.RALRANIXGroupBox26.ResumeLayout(False)
        Me.RALRANIXGroupBox26.PerformLayout()
        Me.RALRANIXGroupBox27.ResumeLayout(False)
        Me.RALRANIXGroupBox27.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        Me.grpBxFatType.ResumeLayout(False)
        Me.grpBxFatType.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.RALRANIXGroupBox20.ResumeLayout(False)
        Me.RALRANIXGroupBox20.PerformLayout()
        Me.RALRANIXGroupBox21.ResumeLayout(False)
        Me.RALRANIXGroupBox21.PerformLayout()
        Me.RALRANIXGroupBox10.ResumeLayout(False)
        Me.RALRANIXGroupBox10.PerformLayout()
        Me.RALRANIXGroupBox11.ResumeLayout(False)
        Me.RALRANIXGroupBox11.PerformLayout()
        Me.RALRANIXGroupBox12.ResumeLayout(False)
        Me.RALRANIXGroupBox12.PerformLayout()
        Me.RALRANIXGroupBox13.ResumeLayout(False)
        Me.RALRANIXGroupBox13.PerformLayout()
        Me.RALRANIXGroupBox14.ResumeLayout(False)
        Me.RALRANIXGroupBox14.PerformLayout()
        Me.RALRANIXGroupBox17.ResumeLayout(False)
        Me.RALRANIXGroupBox17.PerformLayout()
        Me.RALRANIXGroupBox18.ResumeLayout(False)
        Me.RALRANIXGroupBox18.PerformLayout()
        Me.RALRANIXGroupBox19.ResumeLayout(False)
        Me.RALRANIXGroupBox19.PerformLayout()
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox13.PerformLayout()
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox12.PerformLayout()
        CType(Me.dgvFeedProperties_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvFeedProperties_2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox15.ResumeLayout(False)
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1Button4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1Button5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1Button6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1Button7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox14.ResumeLayout(False)
        Me.GroupBox14.PerformLayout()
        CType(Me.C1Button3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1Button2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1Button1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.DataGridView3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1Button8, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.C1TextBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.C1SplitContainer1.ResumeLayout(False)
        Me.C1SplitterPanel1.ResumeLayout(False)
        CType(Me.C1SplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.C1SplitContainer2.ResumeLayout(False)
        Me.C1SplitterPanel3.ResumeLayout(False)
        Me.C1SplitterPanel3.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.C1SplitterPanel4.ResumeLayout(False)
        Me.C1SplitterPanel4.PerformLayout()
        CType(Me.C1ComboBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.C1SplitterPanel2.ResumeLayout(False)
        CType(Me.C1DockingTab1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.C1DockingTab1.ResumeLayout(False)
        Me.C1DockingTabPage1.ResumeLayout(False)
        Me.C1DockingTabPage2.ResumeLayout(False)
        CType(Me.C1DockingTab2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.C1DockingTab2.ResumeLayout(False)
        Me.C1DockingTabPage8.ResumeLayout(False)
        Me.C1DockingTabPage9.ResumeLayout(False)
        Me.C1DockingTabPage10.ResumeLayout(False)
        Me.C1DockingTabPage11.ResumeLayout(False)
        Me.C1DockingTabPage4.ResumeLayout(False)
        Me.C1DockingTabPage5.ResumeLayout(False)
        Me.GroupBox16.ResumeLayout(False)
        CType(Me.C1SplitContainer3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.C1SplitContainer3.ResumeLayout(False)
        Me.C1SplitterPanel5.ResumeLayout(False)
        Me.C1SplitterPanel6.ResumeLayout(False)
        Me.C1DockingTabPage6.ResumeLayout(False)
        Me.C1DockingTabPage7.ResumeLayout(False)
        Me.cmsFeedsCollection.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
