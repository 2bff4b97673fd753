Partial Friend Class Form1
	Inherits System.Windows.Forms.Form
    'лдк
    'длина и толщина подколенника
    'высота подколенника
    'размеры шага арматуры в подколеннике
    'индикатор обеспечения свайным ростверком объема свай
    'разматы свайного поля и ростверка свай

    Private Sub priss()
        Dim i As Short
        Dim ns1, ns As String
        Dim ns2 As String
        Dim rads As Short
        Dim nr, ns7 As String
        nr = ""
        ns = ""
        ns2 = ""
        'парсим строку с свайным полем и ростверком кустов свай
        rads = 1
        ' Splits at each "/" into up to three fields. Text past a third "/" is dropped, and a
        ' missing field stays empty, so Val gives 0. Example: "1.2/0.5/3" gives 1.2, 0.5 and 3.
        For i = 1 To Len(Text2(10).Text)
            ns1 = Mid(Text2(10).Text, i, 1)
            If ns1 = "/" Then
                rads = rads + 1
            Else
                If rads = 1 Then nr = nr & ns1
                If rads = 2 Then ns = ns & ns1
                If rads = 3 Then ns2 = ns2 & ns1
            End If
        Next 
        'шаг свай
        _grillageHeight = Val(nr)
        'заглубление рострверка
        _grillageDepth = Val(ns)
        'длина-ширина свайного ростверка
        _grillageLength = Val(ns2)
        ' Warns only if the calculation has not already been refused, so the message appears once.
        If ichsoob2 <> 1 And _grillageDepth < 0 Then
            MsgBox("Заданное значение заглубления ростверка не должно быть отрицательным !", MsgBoxStyle.Critical, "")
            'отказываем от расчета
            ichsoob2 = 1
        End If
        ' ns is reused for the second field of Text2(20).
        ns = ""
        'парсим строку с шагом арматуры в подколеннике
        ns7 = ""
        rads = 1
        ' Only the second field is kept. Example: "0.6/0.2" times 10^3 gives 200. A value above
        ' 32.767 overflows Short.
        For i = 1 To Len(Text2(20).Text)
            ns1 = Mid(Text2(20).Text, i, 1)
            If ns1 = "/" Then
                rads = rads + 1
            Else
                If rads = 2 Then ns = ns & ns1
            End If
        Next 
        rads = 1
        For i = 1 To Len(Text2(21).Text)
            ns1 = Mid(Text2(21).Text, i, 1)
            If ns1 = "/" Then
                rads = rads + 1
            Else
                If rads = 2 Then ns7 = ns7 & ns1
            End If
        Next 
        'шаг арм.в длину
        _gridSpacingX = Val(ns) * 10 ^ 3
        'шаг арм.в ширину
        isogsy = Val(ns7) * 10 ^ 3
        'лдк
        nx_storona = Val(Text2(6).Text)
        ny_storona = Val(Text2(5).Text)
        'размеры подколенника
        nx_podkol = Val(Text2(20).Text)
        ' Val stops at the "/", so "0.6/0.2" gives 0.6, the first field.
        ny_podkol = Val(Text2(21).Text)
        nh_podkol = Val(Text2(22).Text)
    End Sub
End Class
