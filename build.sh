#!/usr/bin/env bash
# 必要なパッケージの導入、BT4.sln のビルド、データベース サービス（SQL Server 代替）の起動とテストの実行
set -euo pipefail
cd "$(dirname "$0")"

pkgs="mono-complete xvfb xauth fonts-ipafont locales postgresql unixodbc odbc-postgresql"
missing=""
for p in $pkgs; do
    dpkg -s "$p" >/dev/null 2>&1 || missing="$missing $p"
done
if [ -n "$missing" ]; then
    apt-get update
    DEBIAN_FRONTEND=noninteractive apt-get install -y --no-install-recommends $missing
fi

# プログラムとテストを動かす日本語ロケール ja_JP.UTF-8（無いと C ロケールになり、コンソールの日本語が ? になる）
if ! locale -a 2>/dev/null | grep -qix 'ja_JP\.utf-\?8'; then
    localedef -i ja_JP -f UTF-8 ja_JP.UTF-8
fi

# 画面のフォント「ＭＳ ゴシック」を IPA ゴシックに割り当てる
if ! cmp -s fonts/60-bt4-ms-gothic.conf /etc/fonts/conf.d/60-bt4-ms-gothic.conf; then
    install -m 644 fonts/60-bt4-ms-gothic.conf /etc/fonts/conf.d/60-bt4-ms-gothic.conf
    fc-cache -f >/dev/null 2>&1 || true
fi

dotnet build BT4.sln -nologo -v q

started=""
if ! stubs/SqlServer/service.sh status >/dev/null 2>&1; then
    stubs/SqlServer/service.sh start
    started=1
fi
rc=0
# プログラムは日本語環境（短い日付 yyyy/MM/dd）向けなので、テストも利用時と同じ ja-JP で動かす
# （dotnet test の表示は英語のまま: .ci/run が Passed/Failed の行を数える）
LANG=ja_JP.UTF-8 DOTNET_CLI_UI_LANGUAGE=en MONO_IOMAP=all xvfb-run -a dotnet test tests/BT4.Tests/BT4.Tests.vbproj --no-build -nologo --blame-hang-timeout 5m || rc=$?
if [ -n "$started" ]; then
    stubs/SqlServer/service.sh stop
fi
exit $rc
