#!/bin/sh
# libUSER32.DLL.so をプログラムと同じフォルダ (bin/) に作る
set -e
here=$(cd "$(dirname "$0")" && pwd)
mkdir -p "$here/../../bin"
gcc -shared -fPIC -O2 -o "$here/../../bin/libUSER32.DLL.so" "$here/user32.c"
