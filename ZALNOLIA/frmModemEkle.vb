''' <summary>
''' Adds a new modem site record to BASELIST.xml in the application's startup folder, using the
''' form's text boxes and check boxes. The OK handler reads that file twice. One copy is an
''' XmlDocument that gets edited and saved, and the other is a DataSet used only to find the largest
''' existing id. When every required box holds text, the handler builds a cdata element with the
''' next number, appends it under the document root, writes the file back and reports success;
''' otherwise it only shows a fill-all message. The cancel handler closes the form without touching
''' the file.
''' </summary>
Public Class frmModemEkle
    ''' <summary>
    ''' Every text box except txtSiteID must be non-empty, so the site ID may be blank and is still
    ''' written. Only an empty string fails the check, so a box holding just spaces counts as
    ''' filled.
    ''' </summary>
    Private Sub btnTamam_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTamam.Click
        Dim veri As New Xml.XmlDocument
        Dim sehirControl As Boolean
        Dim alanControl As Boolean
        Dim seriControl As Boolean
        Dim modelControl As Boolean
        Dim kurulusControl As Boolean
        Dim santralControl As Boolean
        Dim aciklamaControl As Boolean
        Dim GSM1control As Boolean
        Dim GSM2control As Boolean
        Dim GSM3control As Boolean
        Dim telControl As Boolean
        Dim allFilled As Boolean
        Dim i As Integer
        Dim highestId, newSiteNo As Integer
        ' With no resolver set, loading does not fetch external resources such as a DTD referenced
        ' from the file.
        veri.XmlResolver = Nothing
        veri.Load(Application.StartupPath & "\BASELIST.xml")
        Dim dataset As New DataSet
        ' This DataSet copy of the same file serves only the id scan below; the saved output is
        ' built from veri alone.
        dataset.ReadXml(Application.StartupPath & "\BASELIST.xml")
        If txtSehir.Text = "" Then
            sehirControl = False

        Else
            sehirControl = True
        End If
        If txtAlan.Text = "" Then
            alanControl = False

        Else
            alanControl = True
        End If
        If txtSeri.Text = "" Then
            seriControl = False

        Else
            seriControl = True
        End If
        If txtTel.Text = "" Then
            telControl = False

        Else
            telControl = True
        End If
        If txtModel.Text = "" Then
            modelControl = False

        Else
            modelControl = True
        End If
        If txtKurulus.Text = "" Then
            kurulusControl = False

        Else
            kurulusControl = True
        End If
        If txtSantral.Text = "" Then
            santralControl = False

        Else
            santralControl = True
        End If
        If txtAciklama.Text = "" Then
            aciklamaControl = False

        Else
            aciklamaControl = True
        End If
        If txtGSM1.Text = "" Then
            GSM1control = False
        Else
            GSM1control = True
        End If
        If txtGSM2.Text = "" Then
            GSM2control = False
        Else
            GSM2control = True
        End If
        If txtGSM3.Text = "" Then
            GSM3control = False
        Else
            GSM3control = True
        End If

        ' allFilled starts False and is set only here, so a single empty box among the eleven
        ' checked keeps it False. And evaluates every operand, which does no harm here because
        ' each one is a plain Boolean.
        If sehirControl = True And alanControl = True And seriControl = True And telControl = True And modelControl = True And kurulusControl = True And santralControl = True _
        And aciklamaControl = True And GSM1control = True And GSM2control = True Then
            If GSM3control = True Then
                allFilled = True
            End If
        End If
        If allFilled = True Then
            ' Next number: no table gives 0, else the largest id. For example, ids 3, 7 and 5 give
            ' 7, so the new site gets 8.
            If dataset.Tables.Count = 0 Then
                highestId = 0
            Else
                ' The scan reads the first table the DataSet inferred from the file and starts
                ' from highestId = 0, so if every id is zero or below, the new number is still 1.
                For i = 0 To dataset.Tables(0).Rows.Count - 1
                    ' Using >= rather than > does not change the result; a repeated maximum only
                    ' reassigns the same value.
                    If dataset.Tables(0).Rows(i).Item("id") >= highestId Then
                        highestId = dataset.Tables(0).Rows(i).Item("id")
                    End If
                Next
            End If
            ' The DataSet is released before the element is built, since nothing below reads it.
            dataset.Clear()
            dataset = Nothing
            ' The new record is a cdata element whose no attribute and id child both carry
            ' newSiteNo, for example 8 when the largest id was 7.
            Dim siteElement As Xml.XmlElement = veri.CreateElement("cdata")
            Dim ID As Xml.XmlNode
            newSiteNo = highestId + 1
            siteElement.SetAttribute("no", (newSiteNo))
            Dim alan As Xml.XmlNode
            ID = veri.CreateNode("element", "id", "")
            ' highestId + 1 equals newSiteNo; the Integer becomes text on assignment.
            ID.InnerText = highestId + 1
            siteElement.AppendChild(ID)
            Dim sehir As Xml.XmlNode
            sehir = veri.CreateNode("element", "sehir", "")
            sehir.InnerText = txtSehir.Text
            siteElement.AppendChild(sehir)
            alan = veri.CreateNode("element", "alan", "")
            alan.InnerText = txtAlan.Text
            siteElement.AppendChild(alan)
            Dim seri As Xml.XmlNode
            seri = veri.CreateNode("element", "seri", "")
            seri.InnerText = txtSeri.Text
            siteElement.AppendChild(seri)
            Dim siteID As Xml.XmlNode
            siteID = veri.CreateNode("element", "siteID", "")
            siteID.InnerText = txtSiteID.Text
            siteElement.AppendChild(siteID)
            Dim tel As Xml.XmlNode
            tel = veri.CreateNode("element", "tel", "")
            tel.InnerText = txtTel.Text
            siteElement.AppendChild(tel)
            Dim model As Xml.XmlNode
            model = veri.CreateNode("element", "model", "")
            model.InnerText = txtModel.Text
            siteElement.AppendChild(model)
            Dim kurulus As Xml.XmlNode
            kurulus = veri.CreateNode("element", "kurulus", "")
            kurulus.InnerText = txtKurulus.Text
            siteElement.AppendChild(kurulus)
            Dim santral As Xml.XmlNode
            santral = veri.CreateNode("element", "santral", "")
            santral.InnerText = txtSantral.Text
            siteElement.AppendChild(santral)
            Dim aciklama As Xml.XmlNode
            aciklama = veri.CreateNode("element", "aciklama", "")
            aciklama.InnerText = txtAciklama.Text
            siteElement.AppendChild(aciklama)
            Dim durum As Xml.XmlNode
            durum = veri.CreateNode("element", "durum", "")
            ' Every new site starts with the status text "Modem Error", whatever was entered.
            durum.InnerText = "Modem Error"
            siteElement.AppendChild(durum)
            Dim peryodik As Xml.XmlNode
            peryodik = veri.CreateNode("element", "peryodikAra", "")
            ' Check box states are stored as the text "True" or "False", the same way for the
            ' periodic flag and each GSM flag below.
            If chkPeryodik.Checked = True Then
                peryodik.InnerText = "True"
            Else
                peryodik.InnerText = "False"
            End If
            siteElement.AppendChild(peryodik)
            Dim GSM1 As Xml.XmlNode
            GSM1 = veri.CreateNode("element", "GSM1no", "")
            GSM1.InnerText = txtGSM1.Text
            siteElement.AppendChild(GSM1)
            Dim GSM1ara As Xml.XmlNode
            GSM1ara = veri.CreateNode("element", "GSM1Ara", "")
            If chkGSM1.Checked = True Then
                GSM1ara.InnerText = "True"
            Else
                GSM1ara.InnerText = "False"
            End If
            siteElement.AppendChild(GSM1ara)
            Dim GSM2 As Xml.XmlNode
            GSM2 = veri.CreateNode("element", "GSM2no", "")
            GSM2.InnerText = txtGSM2.Text
            siteElement.AppendChild(GSM2)
            Dim GSM2ara As Xml.XmlNode
            GSM2ara = veri.CreateNode("element", "GSM2Ara", "")
            If chkGSM2.Checked = True Then
                GSM2ara.InnerText = "True"
            Else
                GSM2ara.InnerText = "False"
            End If
            siteElement.AppendChild(GSM2ara)
            Dim GSM3 As Xml.XmlNode
            GSM3 = veri.CreateNode("element", "GSM3no", "")
            GSM3.InnerText = txtGSM3.Text
            siteElement.AppendChild(GSM3)
            Dim GSM3Ara As Xml.XmlNode
            GSM3Ara = veri.CreateNode("element", "GSM3Ara", "")
            If chkGSM3.Checked = True Then
                GSM3Ara.InnerText = "True"
            Else
                GSM3Ara.InnerText = "False"
            End If
            siteElement.AppendChild(GSM3Ara)
            ' DocumentElement is the root of the loaded file, so the new record becomes its last
            ' child, and the file is then overwritten in place with the whole document.
            veri.DocumentElement.AppendChild(siteElement)
            veri.Save(Application.StartupPath & "\BASELIST.xml")
            ' Only these text boxes and the periodic check box are reset; the three GSM numbers
            ' and their check boxes keep their values into the next entry.
            txtSehir.Text = ""
            txtAlan.Text = ""
            txtSeri.Text = ""
            txtSiteID.Text = ""
            txtTel.Text = ""
            txtModel.Text = ""
            txtKurulus.Text = ""
            txtSantral.Text = ""
            txtAciklama.Text = ""
            chkPeryodik.Checked = False
            ' The message text comes from a resource key looked up through LocRM.
            MsgBox(LocRM.GetString("strModemAdded"))
        Else
            ' Nothing is written on this path, so the file stays as it was loaded.
            MsgBox(LocRM.GetString("strModemFillAll"))
        End If
    End Sub

    ''' <summary>
    ''' Closes the form without saving, and any values typed so far are discarded.
    ''' </summary>
    Private Sub btnIptal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIptal.Click
        Me.Close()
    End Sub
End Class
