Public Class ProductFilesTests

    <Fact>
    Public Sub Open_product_lists_the_products_with_their_names_whatever_the_letter_case()
        UI.Run(Sub()
                   Device.Main_Window()
                   File.Copy(DefPath & DefFile, DefPath & "lower.k20", True)
                   Dim rows As New List(Of String), pswSeen As Integer
                   UI.WhenShown(Of K_OPEN)(Sub(f)
                                               pswSeen = psw
                                               For Each r As DataGridViewRow In f.fgFiles.Rows
                                                   rows.Add(CStr(r.Cells(0).Value).Trim & "=" & CStr(r.Cells(1).Value).Trim)
                                               Next
                                               f.Close()
                                           End Sub)
                   Menu_Branch(90)
                   Assert.Equal(psw_open, pswSeen)
                   Assert.Contains(DefFile & "=" & Kproduct.Trim, rows)
                   Assert.Contains("lower.k20=" & Kproduct.Trim, rows)
               End Sub)
    End Sub

    ''' <summary>File > Open - product, choosing the file by name.</summary>
    Private Shared Sub Open_Product(ByVal name As String)
        UI.WhenShown(Of K_OPEN)(Sub(f)
                                    For Each r As DataGridViewRow In f.fgFiles.Rows
                                        If CStr(r.Cells(0).Value).Trim = name Then f.fgFiles.CurrentCell = r.Cells(0)
                                    Next
                                    f.cmdOpen.PerformClick()
                                End Sub)
        Global.TELTEFEN.My.MyProject.Forms.K_MAIN.MnuOpenProduct.PerformClick()
    End Sub

    <Fact>
    Public Sub Product_info_is_saved_to_the_file_and_shown_again_after_reopening()
        UI.Run(Sub()
                   Device.Main_Window()
                   Dim main As K_MAIN = Global.TELTEFEN.My.MyProject.Forms.K_MAIN
                   Dim first As String = DefFile
                   File.Copy(DefPath & first, DefPath & "other.K20", True)
                   main.ProdText_0.Text = "Maize starch"
                   main.ProdText_1.Text = "Mill AG"
                   main.ProdText_comment.Text = "dried for 2 h"
                   Open_Product("other.K20")
                   Assert.NotEqual("Maize starch", main.ProdText_0.Text.Trim)
                   Open_Product(first)
                   Assert.Equal("Maize starch", main.ProdText_0.Text.Trim)
                   Assert.Equal("Mill AG", main.ProdText_1.Text.Trim)
                   Assert.Equal("dried for 2 h", main.ProdText_comment.Text.Trim)
               End Sub)
    End Sub

    <Fact>
    Public Sub New_product_writes_a_new_file_and_shows_it()
        UI.Run(Sub()
                   Device.Main_Window()
                   Dim main As K_MAIN = Global.TELTEFEN.My.MyProject.Forms.K_MAIN
                   UI.Answer_MsgBox(DialogResult.OK)
                   UI.Answer_FileDialog(main.SaveFileDialog, "Flour.K20")
                   main.MnuNew.PerformClick()
                   Assert.Equal("Flour.K20", DefFile)
                   Assert.True(File.Exists(DefPath & "Flour.K20"))
                   Assert.Contains("Flour.K20", main.sbp_Filename.Text)
                   Assert.Equal(0, Kglobal.TestCnt)
               End Sub)
    End Sub

    <Fact>
    Public Sub Save_as_writes_the_copy_and_its_audit_entry()
        UI.Run(Sub()
                   Device.Main_Window()
                   Dim main As K_MAIN = Global.TELTEFEN.My.MyProject.Forms.K_MAIN
                   UI.Answer_FileDialog(main.SaveFileDialog, "Copy.K20")
                   main.MnuSave.PerformClick()
                   Assert.Equal("Copy.K20", DefFile)
                   Assert.True(File.Exists(DefPath & "Copy.K20"))
                   Assert.Equal(acoFileSaved, Audit(Kglobal.last_audit).audit_code)
                   Assert.Equal(atyUserCmd, Audit(Kglobal.last_audit).audit_type)
               End Sub)
    End Sub
End Class
