SHELL = /bin/bash
# make test: builds everything and runs the tests; make start: the start example (see README.md).
export MONO_IOMAP = all
XUNIT = $(HOME)/.nuget/packages/xunit.runner.console/2.9.3/tools/net452/xunit.console.exe
TESTS = tests/SyviTor.Tests/bin/Debug/net48
START = stubs/Start/bin/Debug/net48

build:
	dotnet build tests/SyviTor.Tests/SyviTor.Tests.vbproj -nologo -v:q
	for d in $(TESTS) $(START); do gcc -shared -fPIC -o $$d/libQLUtil.so stubs/QLUtil/QLUtil.c || exit 1; done

test: build
	xvfb-run -a mono $(XUNIT) $(TESTS)/SyviTor.Tests.dll -parallel none -noshadow | tee $(TESTS)/results.txt; \
	  status=$${PIPESTATUS[0]}; \
	  sed -n 's/.*Total: \([0-9]*\), Errors: \([0-9]*\), Failed: \([0-9]*\).*/\1 \2 \3/p' $(TESTS)/results.txt | \
	  awk '{ print $$1 - $$2 - $$3 " passed, " $$2 + $$3 " failed" }'; exit $$status

start: build
	mono $(START)/Start.exe $(if $(MAILBOX),$(abspath $(MAILBOX)))

.PHONY: build test start
