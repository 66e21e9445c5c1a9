# make: builds DRSS, the stand-ins in stubs/ and the tests, then runs the tests on a fresh X
# display (desktop.sh). make build: builds only.
OUT := src/bin/Release/net48
TESTS := tests/bin/Release/net48
NUNIT := $(HOME)/.nuget/packages/nunit.consolerunner/3.16.3/tools/nunit3-console.exe

test: build
	./desktop.sh mono $(NUNIT) $(TESTS)/DRSS.Tests.dll --noresult

build:
	dotnet build tests -c Release -v q -nologo
	for d in $(OUT) $(TESTS); do \
	  gcc -shared -fPIC -O2 -o $$d/libkernel32.so stubs/kernel32.c && \
	  gcc -shared -fPIC -O2 -o $$d/libuser32.so stubs/user32.c -lX11 || exit 1; \
	done
	gcc -O2 -o $(OUT)/previewhost stubs/previewhost.c -lX11

.PHONY: test build
