''' <summary>
''' Builds the DataTables used to show and edit fields, each a new table with no shared state.
''' GetTable and GetTableTF return fixed lists of label and keyword rows whose first two columns are
''' read-only. GetItemTable and GetSkillTable return empty tables with integer code columns for the
''' caller to fill. BindTF returns a yes/no lookup table that pairs the strings "1" and "0" with
''' display text.
''' </summary>
Module Module2
  '讀取時，把資料一一讀入表格
  Public Function GetTable() As DataTable
    Dim dt As New DataTable '自定暫存資料表
    dt.Columns.Add("項目", GetType(String))
    ' ReadOnly only blocks edits once a row is in the table, so the Rows.Add calls below still
    ' fill this column.
    dt.Columns(0).ReadOnly = True
    dt.Columns.Add("關鍵字", GetType(String))
    dt.Columns(1).ReadOnly = True
    dt.Columns.Add("數值", GetType(String))

    ' Every row starts with an empty third column; only this column stays editable, for the value.
    dt.Rows.Add("金錢", "@goldi", "")
    dt.Rows.Add("經驗", "@expi", "")
    dt.Rows.Add("最大HP增加值", "@maxhp_plusi", "")
    dt.Rows.Add("最大MP增加值", "@maxmp_plusi", "")
    dt.Rows.Add("最大EP增加值", "@maxep_plusi", "")
    dt.Rows.Add("基本攻擊增加值", "@atk_plusi", "")
    dt.Rows.Add("基本防禦增加值", "@def_plusi", "")
    dt.Rows.Add("基本回魔增加值", "@spi_plusi", "")
    dt.Rows.Add("基本敏捷增加值", "@agi_plusi", "")
    dt.Rows.Add("目前HP", "@hpi", "")
    dt.Rows.Add("目前MP", "@mpi", "")
    dt.Rows.Add("使用中武器代碼", "@weapon_idi", "")
    dt.Rows.Add("使用中防具1代碼", "@armor1_idi", "")
    dt.Rows.Add("使用中防具2代碼", "@armor2_idi", "")
    dt.Rows.Add("使用中防具3代碼", "@armor3_idi", "")
    dt.Rows.Add("使用中防具4代碼", "@armor4_idi", "")
    dt.Rows.Add("使用中技能代碼", "@skill_idi", "")
    dt.Rows.Add("使用中道具代碼", "@item_idi", "")
    dt.Rows.Add("步數", "@stepsi", "")
    dt.Rows.Add("存檔次數", "@save_counti", "")
    dt.Rows.Add("等級", "@leveli", "")
    Return dt
  End Function
  '讀取物品道具時
  Public Function GetItemTable() As DataTable
    Dim dt As New DataTable '自定暫存資料表
    ' No rows are added here; rows are added later, one per code.
    dt.Columns.Add("代碼", GetType(Integer))
    dt.Columns.Add("數量", GetType(Integer))
    Return dt
  End Function
  '讀取技能時
  Public Function GetSkillTable() As DataTable
    Dim dt As New DataTable '自定暫存資料表
    dt.Columns.Add("代碼", GetType(Integer))
    Return dt
  End Function
  '讀取時，把資料一一讀入表格
  Public Function GetTableTF() As DataTable
    Dim dt As New DataTable '自定暫存資料表
    dt.Columns.Add("項目", GetType(String))
    dt.Columns(0).ReadOnly = True
    dt.Columns.Add("關鍵字", GetType(String))
    dt.Columns(1).ReadOnly = True

    ' Each row gives two values to match the two columns; unlike GetTable there is no value
    ' column.
    dt.Rows.Add("主角永遠不死", "@immortal")
    dt.Rows.Add("不遇敵", "@encounter_disabled")
    dt.Rows.Add("不能存檔", "@save_disabled")
    dt.Rows.Add("有倒數計時", "@timer_working")
    dt.Rows.Add("不能進入選單 ", "@menu_disabled")
    dt.Rows.Add("主角不參加戰鬥", "@hidden")
    dt.Rows.Add("未知", "@visible")
    dt.Rows.Add("未知", "@missed")
    dt.Rows.Add("未知", "@skipped")
    dt.Rows.Add("未知", "@absorbed")
    dt.Rows.Add("未知", "@critical")
    dt.Rows.Add("未知", "@evaded")

    Return dt
  End Function
  '用於bind的部份
  Public Function BindTF() As DataTable
    Dim dt As New DataTable
    ' Untyped columns default to String, so the values "1" and "0" are stored as text, not
    ' numbers.
    dt.Columns.Add("Value")
    dt.Columns.Add("Name")
    Dim dr As DataRow
    dr = dt.NewRow
    dr(0) = "1"
    dr(1) = "是"
    dt.Rows.Add(dr)
    dr = dt.NewRow
    dr(0) = "0"
    dr(1) = "否"
    dt.Rows.Add(dr)
    Return dt
  End Function
End Module
