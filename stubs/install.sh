#!/bin/bash
# STAND-IN for the installer and the question CDs of Xam2004 地理, which are not to be had.
# Lays out on this machine what the installer would: the registry values that ReadRegistry reads
# (in Mono's registry folder), the install folder with IndexTbl_G.mdb (built from
# src/IndexTbl_G.sql and the sample in stubs/sample), the templates, the help files and a small
# sample of questions for 2003 and 2004 with their files. Running it twice gives the same install.
# It leaves the current user's settings (HKEY_CURRENT_USER) alone.
#   XAM_ROOT  the install folder (default /opt/Xam2004)
set -euo pipefail
here="$(cd "$(dirname "$0")" && pwd)"
root="${XAM_ROOT:-/opt/Xam2004}"
geo="$root/Geography"
reg="${MONO_REGISTRY_PATH:-/etc/mono/registry}/LocalMachine/software/lanrilor/xam2004"

values() { # folder name=value ...
    mkdir -p "$1"; local f="$1/values.xml"; shift
    { echo "<values>"
      for kv in "$@"; do echo "  <value name=\"${kv%%=*}\" type=\"string\">${kv#*=}</value>"; done
      echo "</values>"; } > "$f"
}
values "$reg" "InstallDirMain=$root"
values "$reg/geography" "InstallDir=$geo" "TempDir=$geo/Template" "SourceDir=$geo/Source" \
    "DataDir00=" "DataDir01=" "DataDir02=" "DataDir03=$geo/Data2003" "DataDir04=$geo/Data2004"
values "$reg/geography/info" "COMPANYNAME=LANRILOR" "ProductName=Xam2004 地理" "ProductVersion=1.0.0" \
    "USERNAME=" "USERID=" "REGKEY="

# The installing user is the administrator (UserLevel admin); only that value of the user's is set.
user="${MONO_REGISTRY_PATH:-$HOME/.mono/registry}/CurrentUser/software/lanrilor/xam2004/geography"
if ! grep -qs 'name="UserLevel"' "$user/values.xml"; then
    if [ -f "$user/values.xml" ]; then
        sed -i 's#</values>#  <value name="UserLevel" type="string">admin</value>\n</values>#' "$user/values.xml"
    else
        values "$user" "UserLevel=admin"
    fi
fi

rm -rf "$geo"
mkdir -p "$geo/Template/Word" "$geo/Template/Ichitaro" "$geo/Source" "$root/HtmlFiles/tutorial" "$geo/Utilities"
cat "$here/../src/IndexTbl_G.sql" "$here/sample/sample.sql" | sqlite3 "$geo/IndexTbl_G.mdb"
# The copy tool of the question CDs, the maker's: a plain stand-in that says it ran.
printf '#!/bin/bash\n# STAND-IN for the maker'"'"'s question copy tool.\necho "XamCopyTool stand-in ran" | tee -a "${XAM_OPENER_LOG:-$HOME/Xam2004-opened.log}"\n' > "$root/XamCopyTool.exe"
chmod +x "$root/XamCopyTool.exe"


# 2x2 white BMP: the blank preview pictures
bmp() { printf 'Qk1GAAAAAAAAADYAAAAoAAAAAgAAAAIAAAABABgAAAAAABAAAAATCwAAEwsAAAAAAAAAAAAA////////AAD///////8AAA==' | base64 -d > "$1"; }
pdf() { printf '%%PDF-1.1\n1 0 obj<</Type/Catalog/Pages 2 0 R>>endobj\n2 0 obj<</Type/Pages/Kids[3 0 R]/Count 1>>endobj\n3 0 obj<</Type/Page/Parent 2 0 R/MediaBox[0 0 595 842]>>endobj\ntrailer<</Root 1 0 R>>\n%%%%EOF\n' > "$1"; }
printf '【テンプレート B5縦-無地】\n' > "$geo/Template/Word/B5縦-無地.dot"
printf '【テンプレート B5縦-無地】\n' > "$geo/Template/Ichitaro/B5縦-無地.jtt"
bmp "$geo/Template/B5縦-無地.BMP"; bmp "$geo/Template/カスタム設定.bmp"
printf '<html><body>はじめに</body></html>\n' > "$root/HtmlFiles/first.htm"
printf '<html><body>操作方法</body></html>\n' > "$root/HtmlFiles/tutorial/index.htm"
pdf "$root/ManualXam04.pdf"
printf 'ライブラリ\n' > "$geo/Utilities/readme.txt"

# The question files: <data folder>\TXT|PDF|Word|Ichitaro\<first 4 of the code>\<code>.<ext>
put() { mkdir -p "$(dirname "$1")"; printf '%s' "$2" > "$1"; }
question() { # year code text
    local d="$geo/Data$1" c="$2"
    put "$d/TXT/${c:0:4}/$c.TXT" "$3"$'\n'
    mkdir -p "$d/PDF/${c:0:4}"; pdf "$d/PDF/${c:0:4}/$c.PDF"
}
wp() { # year file text: the same text as Word and Ichitaro documents
    local d="$geo/Data$1" f="$2"
    put "$d/Word/${f:0:4}/$f.DOC" "$3"; put "$d/Ichitaro/${f:0:4}/$f.JTD" "$3"
}
# The options check a year's data folder by its TXT\<year letter>000 folder.
mkdir -p "$geo/Data2003/TXT/D000" "$geo/Data2004/TXT/E000"
question 2003 D001G11 '日本の山地と扇状地について述べよ。'
question 2003 D001G12 '稲作の分布と気候の関係を説明せよ。'
question 2003 D002G11 '人口移動の要因として正しいものを選べ。'
question 2004 E001G11 '石狩平野の農業の特色を論ぜよ。'
question 2004 E001G12 '工業立地の条件を記述せよ。'
question 2004 E003G11 '大阪の都市問題について空欄を埋めよ。'
question 2004 E004G11 '世界の気温と降水のグラフを読み取れ。'
# Before 2004 one file holds an exam: 【１】【２】… then 【解答１】【解答２】…; from 2004 one file
# holds a question: 【問題】 then 【解答】. A blank line stands before each bookmark and at the end.
wp 2003 D001G10 $'【問題】\n【１】\n日本の山地と扇状地について述べよ。\n\n【２】\n稲作の分布と気候の関係を説明せよ。\n\n【解答１】\n扇状地は山地から出た川が運んだ土砂でできる。\n\n【解答２】\n稲作は夏に高温多雨の地域に広がる。\n\n'
wp 2003 D002G10 $'【問題】\n【１】\n人口移動の要因として正しいものを選べ。\n\n【解答１】\n雇用の機会を求める移動が多い。\n\n'
wp 2004 E001G11 $'【問題】\n石狩平野の農業の特色を論ぜよ。\n\n【解答】\n泥炭地を客土で改良し稲作地帯となった。\n\n'
wp 2004 E001G12 $'【問題】\n工業立地の条件を記述せよ。\n\n【解答】\n原料・市場・労働力・交通の条件がある。\n\n'
wp 2004 E003G11 $'【問題】\n大阪の都市問題について空欄を埋めよ。\n\n【解答】\nドーナツ化現象\n\n'
# Windows names files without regard to case, and the program names the same folders and files
# in several cases (Word and word, ICHITARO, .DOC and .doc): those names are laid out as links.
ln -s Word "$geo/Template/word"; ln -s Ichitaro "$geo/Template/ICHITARO"
for d in "$geo"/Data*; do
    ln -s Word "$d/word"
    for f in "$d"/Word/*/*.DOC "$d"/Ichitaro/*/*.JTD; do
        n="${f##*/}"; e="${n##*.}"; ln -s "$n" "${f%.*}.${e,,}"
    done
done
echo "installed: $root"
