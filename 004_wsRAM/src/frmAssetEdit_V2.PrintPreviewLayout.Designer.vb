Partial Class frmAssetEdit_V2
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializePrintPreviewLayout()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAssetEdit_V2))
        Me.UltraLabel26.Name = "UltraLabel26"
        Me.UltraLabel26.Size = New System.Drawing.Size(121, 23)
        Me.UltraLabel26.TabIndex = 33
        Me.UltraLabel26.Text = "User Defined 1 :"
        Me.UltraLabel27.Location = New System.Drawing.Point(16, 69)
        Me.UltraLabel27.Name = "UltraLabel27"
        Me.UltraLabel27.Size = New System.Drawing.Size(121, 23)
        Me.UltraLabel27.TabIndex = 32
        Me.UltraLabel27.Text = "User Defined 2 :"
        Me.UltraLabel28.Location = New System.Drawing.Point(330, 32)
        Me.UltraLabel28.Name = "UltraLabel28"
        Me.UltraLabel28.Size = New System.Drawing.Size(110, 23)
        Me.UltraLabel28.TabIndex = 31
        Me.UltraLabel28.Text = "User Defined 3 :"
        '
        'UltraPrintPreviewDialog1
        '
        Me.UltraPrintPreviewDialog1.Document = Me.UltraGridPrintDocument1
        Me.UltraPrintPreviewDialog1.Name = "UltraPrintPreviewDialog1"
        '
        'UltraGridPrintDocument1
        '
        Me.UltraGridPrintDocument1.Grid = Me.dgMaintenanceHistory
        '
        'UltraGridPrintDocument2
        '
        Me.UltraGridPrintDocument2.Grid = Me.dgTransactionHistory
        '
        'UltraPrintPreviewDialog2
        '
        Me.UltraPrintPreviewDialog2.Document = Me.UltraGridPrintDocument2
        Me.UltraPrintPreviewDialog2.Name = "UltraPrintPreviewDialog2"
        '
        'Timer1
        '
        Me.Timer1.Interval = 2000
        '
        'frmAssetEdit_V2
        '
        Me.AcceptButton = Me.btnReadTag
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(994, 673)
        Me.Controls.Add(Me.SplitContainer1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAssetEdit_V2"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Asset Edit"
        Me.tabSchedule.ResumeLayout(False)
        CType(Me.gbDate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbDate.ResumeLayout(False)
        Me.gbDate.PerformLayout()
        CType(Me.calNextDate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabPageControl9.ResumeLayout(False)
        CType(Me.gbWeekly, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbWeekly.ResumeLayout(False)
        Me.gbWeekly.PerformLayout()
        CType(Me.chkWeeklyFri, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkWeeklySat, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkWeeklyWed, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkWeeklyTue, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkWeeklyThu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkWeeklyMon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkWeeklySun, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbNoOfWeeks, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.calWeekStart, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabPageControl10.ResumeLayout(False)
        CType(Me.gbMonthly, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbMonthly.ResumeLayout(False)
        Me.gbMonthly.PerformLayout()
        CType(Me.cbMonthlyDay3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbMonthlyDay2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbMonthlyMonth2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbMonthlyMonth1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbMonthlyDay1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.osMonthType1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.calMonthlyStart, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabPageControl11.ResumeLayout(False)
        CType(Me.gbAnnually, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbAnnually.ResumeLayout(False)
        Me.gbAnnually.PerformLayout()
        CType(Me.calAnuallyStart, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabPageControl12.ResumeLayout(False)
        CType(Me.UltraGroupBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox3.ResumeLayout(False)
        Me.UltraGroupBox3.PerformLayout()
        CType(Me.txtMileage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabPageControl13.ResumeLayout(False)
        CType(Me.UltraGroupBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox4.ResumeLayout(False)
        Me.UltraGroupBox4.PerformLayout()
        CType(Me.txtHours, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabPageControl1.ResumeLayout(False)
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox1.ResumeLayout(False)
        Me.UltraGroupBox1.PerformLayout()
        CType(Me.cmbZone, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbRegion, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grAsset, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grAsset.ResumeLayout(False)
        Me.grAsset.PerformLayout()
        CType(Me.txtSerialNo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtUserDefined10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gbTypeInfo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbTypeInfo.ResumeLayout(False)
        CType(Me.txtAdditionalInfo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbSite, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbCondition, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbLocation, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbDeptCode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbType, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabPageControl8.ResumeLayout(False)
        CType(Me.gbDepreciate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbDepreciate.ResumeLayout(False)
        Me.gbDepreciate.PerformLayout()
        CType(Me.ceCurrentValue, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPeriod, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.calDepreciationEndDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkDepreciate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.calDepreciationBeginDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.calPurchaseDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ceTotalDepreciation, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ceCurrentDepreciation, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ceBookValue, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ceSalvageValue, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cePurchaseCost, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDepreciationPO, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gbDepreciationClassInfo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbDepreciationClassInfo.ResumeLayout(False)
        Me.UltraTabPageControl2.ResumeLayout(False)
        CType(Me.dgAttachment, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabPageControl3.ResumeLayout(False)
        Me.UltraTabPageControl4.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.chkCalibration, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkMaintainAsset, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.txtInstructions, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtProvider, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.calWarrantyEnds, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.calWarrantyBegins, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gbSchedule, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbSchedule.ResumeLayout(False)
        Me.gbSchedule.PerformLayout()
        CType(Me.cmbAssignedTo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tcMaintainancePeriod, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tcMaintainancePeriod.ResumeLayout(False)
        CType(Me.txtNextDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gbHistory, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbHistory.ResumeLayout(False)
        CType(Me.dgMaintenanceHistory, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabPageControl14.ResumeLayout(False)
        Me.UltraTabPageControl14.PerformLayout()
        CType(Me.cmbSchedule, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dsMaintenance, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabPageControl5.ResumeLayout(False)
        CType(Me.dgTransactionHistory, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabPageControl7.ResumeLayout(False)
        CType(Me.UltraGroupBox9, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox9.ResumeLayout(False)
        Me.UltraGroupBox9.PerformLayout()
        CType(Me.calUserDefined13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.calUserDefined15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.calUserDefined14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.calUserDefined12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.calUserDefined11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraGroupBox8, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox8.ResumeLayout(False)
        Me.UltraGroupBox8.PerformLayout()
        CType(Me.txtUserDefined9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtUserDefined8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtUserDefined7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtUserDefined6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraGroupBox7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox7.ResumeLayout(False)
        Me.UltraGroupBox7.PerformLayout()
        CType(Me.txtUserDefined5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtUserDefined4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtUserDefined3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtUserDefined2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtUserDefined1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.txtAssetTypeDescription, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tabAsset, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabAsset.ResumeLayout(False)
        CType(Me.UltraGroupBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox2.ResumeLayout(False)
        Me.UltraGroupBox2.PerformLayout()
        CType(Me.txtBarcode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAssetNo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lstbarAction, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraPrintPreviewControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraTextEditor1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraTextEditor2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraTextEditor3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraTextEditor4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraTextEditor5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
