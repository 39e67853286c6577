Imports Application = System.Windows.Forms.Application

Partial Public Class Form2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Assigning True inside the change handler undoes an uncheck. When the box goes from checked
    ''' to unchecked, this sets it back and raises CheckedChanged once more. On that second pass the
    ''' box is already checked, so assigning True changes nothing and the handler does not loop.
    ''' Checking the box also lands here, and the assignment is then a no-op.
    ''' </summary>
    Private Sub Check6_CheckedChanged(sender As Object, e As EventArgs) Handles Check6.CheckedChanged
        Check6.Checked = True
    End Sub

    ''' <summary>
    ''' Runs each time TabPage5 is chosen, so the state list is rebuilt and its selection reset
    ''' to the first entry, which drops any earlier pick. LoadRegister is called before the list is
    ''' touched.
    ''' </summary>
    Private Sub TabPage5_Enter(sender As Object, e As EventArgs) Handles TabControl1.SelectedIndexChanged
        If TabControl1.SelectedTab IsNot TabPage5 Then Exit Sub
        Call LoadRegister()
        '获取省份
        state.Items.Clear()
        ' BeginUpdate and EndUpdate bracket the thirty Adds, so the combo box is not repainted
        ' after each item. Clear stays outside the bracket.
        state.BeginUpdate()
        ' Index 0 is the only entry for which the city handler defaults to the second city instead
        ' of the first.
        state.Items.Add("直辖市")
        state.Items.Add("特别行政区")
        state.Items.Add("黑龙江")
        state.Items.Add("吉林")
        state.Items.Add("辽宁")
        state.Items.Add("内蒙古")
        state.Items.Add("河北")
        state.Items.Add("河南")
        state.Items.Add("山东")
        state.Items.Add("山西")
        state.Items.Add("江苏")
        state.Items.Add("安徽")
        state.Items.Add("陕西")
        state.Items.Add("宁夏")
        state.Items.Add("甘肃")
        state.Items.Add("青海")
        state.Items.Add("湖北")
        state.Items.Add("湖南")
        state.Items.Add("浙江")
        state.Items.Add("江西")
        state.Items.Add("福建")
        state.Items.Add("贵州")
        state.Items.Add("四川")
        state.Items.Add("广东")
        state.Items.Add("广西")
        state.Items.Add("云南")
        state.Items.Add("海南")
        state.Items.Add("新疆")
        state.Items.Add("西藏")
        ' Index 29 is the last entry and matches the highest Case in state_SelectedIndexChanged.
        ' An entry added after it would match no Case and leave city holding the previous entry's
        ' items.
        state.Items.Add("台湾")
        ' Painting resumes here, before the selection below triggers the city refill.
        state.EndUpdate()
        ' Clear has left state with no selection, so setting 0 is always a change. It raises
        ' SelectedIndexChanged, which fills city with the four items of Case 0 and selects the
        ' second one.
        state.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Re-evaluated each time TabPage6 is chosen, so new values in Module1.Schoolname or
    ''' Module1.Serialno take effect the next time the tab is chosen.
    ''' </summary>
    Private Sub TabPage6_Enter(sender As Object, e As EventArgs) Handles TabControl1.SelectedIndexChanged
        If TabControl1.SelectedTab IsNot TabPage6 Then Exit Sub
        Dim FSchoolname As String
        Dim FSerialno As String

        FSchoolname = Module1.Schoolname
        FSerialno = Module1.Serialno

        ' CShort converts the result to a 16-bit integer before matching, and a value outside the
        ' Short range makes it throw OverflowException. Only 1 and 2 have branches. Any other
        ' value, for example 0, leaves Command18's Enabled and Visible as the designer or an
        ' earlier entry set them.
        Select Case CShort(Module1.CheckSerialNo(FSchoolname, FSerialno))
            ' Result 1 makes the button both usable and visible.
            Case 1
                Command18.Enabled = True
                Command18.Visible = True
            ' Result 2 turns off both properties, the exact reverse of Case 1.
            Case 2
                Command18.Enabled = False
                Command18.Visible = False
        End Select
    End Sub

    ''' <summary>
    ''' Maps state's position to a fixed city list. Each Case clears city and adds its items inside
    ''' BeginUpdate and EndUpdate, then the block after the Select picks a default city. A user pick
    ''' fires this, and so does the SelectedIndex = 0 in TabPage5_Enter.
    ''' </summary>
    Private Sub state_SelectedIndexChanged(sender As Object, e As EventArgs) Handles state.SelectedIndexChanged
        Select Case state.SelectedIndex
            ' Case 0 matches the first state entry and adds four items. The default set below for
            ' it is index 1, the second item.
            Case 0
                city.Items.Clear()
                city.BeginUpdate()
                city.Items.Add("北京")
                city.Items.Add("上海")
                city.Items.Add("天津")
                city.Items.Add("重庆")
                city.EndUpdate()
            ' Every Case repeats the same Clear, BeginUpdate, Add, EndUpdate steps and differs
            ' only in its strings. A new state entry therefore needs a new Case with the next
            ' number.
            Case 1
                city.Items.Clear()
                city.BeginUpdate()
                city.Items.Add("香港")
                city.Items.Add("澳门")
                city.EndUpdate()
            Case 2
                city.Items.Clear()
                city.BeginUpdate()
                city.Items.Add("哈尔滨")
                city.Items.Add("齐齐哈尔")
                city.Items.Add("牡丹江")
                city.Items.Add("大庆")
                city.Items.Add("伊春")
                city.Items.Add("双鸭山")
                city.Items.Add("鹤岗")
                city.Items.Add("佳木斯")
                city.Items.Add("七台河")
                city.Items.Add("黑河")
                city.Items.Add("绥化")
                city.Items.Add("大兴安岭")
                city.EndUpdate()
            Case 3
                city.Items.Clear()
                city.BeginUpdate()
                city.Items.Add("长春")
                city.Items.Add("吉林")
                city.Items.Add("白山")
                city.Items.Add("白城")
                city.Items.Add("四平")
                city.Items.Add("松原")
                city.Items.Add("辽源")
                city.Items.Add("大安")
                city.Items.Add("通化")
                city.EndUpdate()
            Case 4
                city.Items.Clear()
                city.BeginUpdate()
                city.Items.Add("沈阳")
                city.Items.Add("大连")
                city.Items.Add("葫芦岛")
                city.Items.Add("旅顺")
                city.Items.Add("本溪")
                city.Items.Add("抚顺")
                city.Items.Add("铁岭")
                city.Items.Add("辽阳")
                city.Items.Add("营口")
                city.Items.Add("阜新")
                city.Items.Add("朝阳")
                city.Items.Add("锦州")
                city.Items.Add("丹东")
                city.Items.Add("鞍山")
                city.EndUpdate()
            Case 5
                city.Items.Clear()
                city.BeginUpdate()
                city.Items.Add("呼和浩特")
                city.Items.Add("锡林浩特")
                city.Items.Add("包头")
                city.Items.Add("赤峰")
                city.Items.Add("海拉尔")
                city.Items.Add("乌海")
                city.Items.Add("鄂尔多斯")
                city.Items.Add("通辽")
                city.EndUpdate()
            Case 6
                city.Items.Clear()
                city.BeginUpdate()
                city.Items.Add("石家庄")
                city.Items.Add("唐山")
                city.Items.Add("张家口")
                city.Items.Add("廊坊")
                city.Items.Add("邢台")
                city.Items.Add("邯郸")
                city.Items.Add("沧州")
                city.Items.Add("衡水")
                city.Items.Add("承德")
                city.Items.Add("保定")
                city.Items.Add("秦皇岛")
                city.EndUpdate()
            Case 7
                city.Items.Clear()
                city.BeginUpdate()
                city.Items.Add("郑州")
                city.Items.Add("开封")
                city.Items.Add("洛阳")
                city.Items.Add("平顶山")
                city.Items.Add("焦作")
                city.Items.Add("鹤壁")
                city.Items.Add("新乡")
                city.Items.Add("安阳")
                city.Items.Add("濮阳")
                city.Items.Add("许昌")
                city.Items.Add("漯河")
                city.Items.Add("三门峡")
                city.Items.Add("南阳")
                city.Items.Add("商丘")
                city.Items.Add("信阳")
                city.Items.Add("周口")
                city.Items.Add("驻马店")
                city.EndUpdate()
            Case 8
                city.Items.Clear()
                city.BeginUpdate()
                city.Items.Add("济南")
                city.Items.Add("青岛")
                city.Items.Add("淄博")
                city.Items.Add("威海")
                city.Items.Add("曲阜")
                city.Items.Add("临沂")
                city.Items.Add("烟台")
                city.Items.Add("枣庄")
                city.Items.Add("聊城")
                city.Items.Add("济宁")
                city.Items.Add("菏泽")
                city.Items.Add("泰安")
                city.Items.Add("日照")
                city.Items.Add("东营")
                city.Items.Add("德州")
                city.Items.Add("滨州")
                city.Items.Add("莱芜")
                city.Items.Add("潍坊")
                city.EndUpdate()
            Case 9
                city.Items.Clear()
                city.BeginUpdate()
                city.Items.Add("太原")
                city.Items.Add("阳泉")
                city.Items.Add("晋城")
                city.Items.Add("晋中")
                city.Items.Add("临汾")
                city.Items.Add("运城")
                city.Items.Add("长治")
                city.Items.Add("朔州")
                city.Items.Add("忻州")
                city.Items.Add("大同")
                city.EndUpdate()
            ' Example: picking the eleventh state entry, 江苏, gives SelectedIndex 10, so this Case
            ' loads eighteen items and the code after the Select selects the first of them.
            Case 10
                city.Items.Clear()
                city.BeginUpdate()
                city.Items.Add("南京")
                city.Items.Add("苏州")
                city.Items.Add("昆山")
                city.Items.Add("南通")
                city.Items.Add("太仓")
                city.Items.Add("吴县")
                city.Items.Add("徐州")
                city.Items.Add("宜兴")
                city.Items.Add("镇江")
                city.Items.Add("淮安")
                city.Items.Add("常熟")
                city.Items.Add("盐城")
                city.Items.Add("泰州")
                city.Items.Add("无锡")
                city.Items.Add("连云港")
                city.Items.Add("扬州")
                city.Items.Add("常州")
                city.Items.Add("宿迁")
                city.EndUpdate()
            Case 11
                city.Items.Clear()
                city.BeginUpdate()
                city.Items.Add("合肥")
                city.Items.Add("巢湖")
                city.Items.Add("蚌埠")
                city.Items.Add("安庆")
                city.Items.Add("六安")
                city.Items.Add("滁州")
                city.Items.Add("马鞍山")
                city.Items.Add("阜阳")
                city.Items.Add("宣城")
                city.Items.Add("铜陵")
                city.Items.Add("淮北")
                city.Items.Add("芜湖")
                city.Items.Add("宿州")
                city.Items.Add("淮南")
                city.Items.Add("池州")
                city.EndUpdate()
            Case 12
                city.Items.Clear()
                city.BeginUpdate()
                city.Items.Add("西安")
                city.Items.Add("韩城")
                city.Items.Add("安康")
                city.Items.Add("汉中")
                city.Items.Add("宝鸡")
                city.Items.Add("咸阳")
                city.Items.Add("榆林")
                city.Items.Add("渭南")
                city.Items.Add("商洛")
                city.Items.Add("铜川")
                city.Items.Add("延安")
                city.EndUpdate()
            Case 13
                city.Items.Clear()
                city.BeginUpdate()
                city.Items.Add("银川")
                city.Items.Add("固原")
                city.Items.Add("中卫")
                city.Items.Add("石嘴山")
                city.Items.Add("吴忠")
                city.EndUpdate()
            Case 14
                city.Items.Clear()
                city.BeginUpdate()
                city.Items.Add("兰州")
                city.Items.Add("白银")
                city.Items.Add("庆阳")
                city.Items.Add("酒泉")
                city.Items.Add("天水")
                city.Items.Add("武威")
                city.Items.Add("张掖")
                city.Items.Add("甘南")
                city.Items.Add("临下")
                city.Items.Add("平凉")
                city.Items.Add("定西")
                city.Items.Add("金昌")
                city.EndUpdate()
            Case 15
                city.Items.Clear()
                city.BeginUpdate()
                city.Items.Add("西宁")
                city.Items.Add("海北")
                city.Items.Add("海西")
                city.Items.Add("黄南")
                city.Items.Add("果洛")
                city.Items.Add("玉树")
                city.Items.Add("海东")
                city.Items.Add("海南")
                city.EndUpdate()
            Case 16
                city.Items.Clear()
                city.BeginUpdate()
                city.Items.Add("武汉")
                city.Items.Add("宜昌")
                city.Items.Add("黄冈")
                city.Items.Add("恩施")
                city.Items.Add("荆州")
                city.Items.Add("神农架")
                city.Items.Add("十堰")
                city.Items.Add("咸宁")
                city.Items.Add("襄樊")
                city.Items.Add("孝感")
                city.Items.Add("随州")
                city.Items.Add("黄石")
                city.Items.Add("荆门")
                city.Items.Add("鄂州")
                city.EndUpdate()
            Case 17
                city.Items.Clear()
                city.BeginUpdate()
                city.Items.Add("长沙")
                city.Items.Add("邵阳")
                city.Items.Add("常德")
                city.Items.Add("郴州")
                city.Items.Add("吉首")
                city.Items.Add("株洲")
                city.Items.Add("娄底")
                city.Items.Add("湘潭")
                city.Items.Add("益阳")
                city.Items.Add("永州")
                city.Items.Add("岳阳")
                city.Items.Add("衡阳")
                city.Items.Add("怀化")
                city.Items.Add("韶山")
                city.Items.Add("张家界")
                city.EndUpdate()
            Case 18
                city.Items.Clear()
                city.BeginUpdate()
                city.Items.Add("杭州")
                city.Items.Add("湖州")
                city.Items.Add("金华")
                city.Items.Add("宁波")
                city.Items.Add("丽水")
                city.Items.Add("绍兴")
                city.Items.Add("衢州")
                city.Items.Add("嘉兴")
                city.Items.Add("台州")
                city.Items.Add("舟山")
                city.Items.Add("温州")
                city.EndUpdate()
            Case 19
                city.Items.Clear()
                city.BeginUpdate()
                city.Items.Add("南昌")
                city.Items.Add("萍乡")
                city.Items.Add("九江")
                city.Items.Add("上饶")
                city.Items.Add("抚州")
                city.Items.Add("吉安")
                city.Items.Add("鹰潭")
                city.Items.Add("宜春")
                city.Items.Add("新余")
                city.Items.Add("景德镇")
                city.Items.Add("赣州")
                city.EndUpdate()
            Case 20
                city.Items.Clear()
                city.BeginUpdate()
                city.Items.Add("福州")
                city.Items.Add("厦门")
                city.Items.Add("龙岩")
                city.Items.Add("南平")
                city.Items.Add("宁德")
                city.Items.Add("莆田")
                city.Items.Add("泉州")
                city.Items.Add("三明")
                city.Items.Add("漳州")
                city.EndUpdate()
            Case 21
                city.Items.Clear()
                city.BeginUpdate()
                city.Items.Add("贵阳")
                city.Items.Add("安顺")
                city.Items.Add("赤水")
                city.Items.Add("遵义")
                city.Items.Add("铜仁")
                city.Items.Add("六盘水")
                city.Items.Add("毕节")
                city.Items.Add("凯里")
                city.Items.Add("都匀")
                city.EndUpdate()
            Case 22
                city.Items.Clear()
                city.BeginUpdate()
                ' Cases 22 and 23 carry the longest lists, twenty-one items each. Case 1 and Case
                ' 29 carry the shortest, two each.
                city.Items.Add("成都")
                city.Items.Add("泸州")
                city.Items.Add("内江")
                city.Items.Add("凉山")
                city.Items.Add("阿坝")
                city.Items.Add("巴中")
                city.Items.Add("广元")
                city.Items.Add("乐山")
                city.Items.Add("绵阳")
                city.Items.Add("德阳")
                city.Items.Add("攀枝花")
                city.Items.Add("雅安")
                city.Items.Add("宜宾")
                city.Items.Add("自贡")
                city.Items.Add("甘孜州")
                city.Items.Add("达州")
                city.Items.Add("资阳")
                city.Items.Add("广安")
                city.Items.Add("遂宁")
                city.Items.Add("眉山")
                city.Items.Add("南充")
                city.EndUpdate()
            Case 23
                city.Items.Clear()
                city.BeginUpdate()
                city.Items.Add("广州")
                city.Items.Add("深圳")
                city.Items.Add("潮州")
                city.Items.Add("韶关")
                city.Items.Add("湛江")
                city.Items.Add("惠州")
                city.Items.Add("清远")
                city.Items.Add("东莞")
                city.Items.Add("江门")
                city.Items.Add("茂名")
                city.Items.Add("肇庆")
                city.Items.Add("汕尾")
                city.Items.Add("河源")
                city.Items.Add("揭阳")
                city.Items.Add("梅州")
                city.Items.Add("中山")
                city.Items.Add("德庆")
                city.Items.Add("阳江")
                city.Items.Add("云浮")
                city.Items.Add("珠海")
                city.Items.Add("汕头")
                city.EndUpdate()
            Case 24
                city.Items.Clear()
                city.BeginUpdate()
                city.Items.Add("南宁")
                city.Items.Add("桂林")
                city.Items.Add("阳朔")
                city.Items.Add("柳州")
                city.Items.Add("梧州")
                city.Items.Add("玉林")
                city.Items.Add("桂平")
                city.Items.Add("贺州")
                city.Items.Add("钦州")
                city.Items.Add("贵港")
                city.Items.Add("防城港")
                city.Items.Add("百色")
                city.Items.Add("北海")
                city.Items.Add("河池")
                city.Items.Add("来宾")
                city.Items.Add("崇左")
                city.EndUpdate()
            Case 25
                city.Items.Clear()
                city.BeginUpdate()
                city.Items.Add("昆明")
                city.Items.Add("保山")
                city.Items.Add("楚雄")
                city.Items.Add("德宏")
                city.Items.Add("红河")
                city.Items.Add("临沧")
                city.Items.Add("怒江")
                city.Items.Add("曲靖")
                city.Items.Add("思茅")
                city.Items.Add("文山")
                city.Items.Add("玉溪")
                city.Items.Add("昭通")
                city.Items.Add("丽江")
                city.Items.Add("大理")
                city.EndUpdate()
            Case 26
                city.Items.Clear()
                city.BeginUpdate()
                city.Items.Add("海口")
                city.Items.Add("三亚")
                city.Items.Add("儋州")
                city.Items.Add("琼山")
                city.Items.Add("通什")
                city.Items.Add("文昌")
                city.EndUpdate()
            Case 27
                city.Items.Clear()
                city.BeginUpdate()
                city.Items.Add("乌鲁木齐")
                city.Items.Add("阿勒泰")
                city.Items.Add("阿克苏")
                city.Items.Add("昌吉")
                city.Items.Add("哈密")
                city.Items.Add("和田")
                city.Items.Add("喀什")
                city.Items.Add("克拉玛依")
                city.Items.Add("石河子")
                city.Items.Add("塔城")
                city.Items.Add("库尔勒")
                city.Items.Add("吐鲁番")
                city.EndUpdate()
            Case 28
                city.Items.Clear()
                city.BeginUpdate()
                city.Items.Add("拉萨")
                city.Items.Add("阿里")
                city.Items.Add("昌都")
                city.Items.Add("那曲")
                city.Items.Add("日喀则")
                city.Items.Add("山南")
                city.Items.Add("林芝")
                city.EndUpdate()
            ' Case 29 matches the last state entry. A SelectedIndex outside 0 to 29, such as -1,
            ' matches no Case, and city keeps whatever it held before.
            Case 29
                city.Items.Clear()
                city.BeginUpdate()
                city.Items.Add("台北")
                city.Items.Add("高雄")
                city.EndUpdate()
        End Select
        ' Only state index 0 defaults to the second city; every other entry defaults to the first.
        ' Both indices exist because every Case adds at least two items. Trace: state index 0
        ' loads four items and selects index 1, while state index 1 loads two and selects index 0.
        If state.SelectedIndex = 0 Then
            city.SelectedIndex = 1
        Else
            ' This branch also runs when no Case matched, so index 0 is then applied to whatever
            ' items city still held.
            city.SelectedIndex = 0
        End If
    End Sub

End Class
