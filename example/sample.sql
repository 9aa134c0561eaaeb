-- Sample data of the example store (example/start.sh loads it after db/): a department, picture size 145 and three
-- products with prices for customer profile 0, the profile the example page uses.
SET search_path = dbo, public;

INSERT INTO tb_media_types (mediatypeid, mediatypename, mediacontenttype, mediatypeextension, mediatypeurl, voa_version)
VALUES (3, 'Foto 145', 'image/jpeg', '.jpg', '/fotos/145/', 0);

INSERT INTO tb_departamentos (departid, departnome, departshortdescription, departlegend, departmetatitle, departmetadescription,
    departmetakeywords, departnavigateurl, departnavigateurltarget, departmenuexpanded, departordenacao, departloadchildwebservice,
    departleftnavbaronlychild, departleftnavbarshowtotal, departbreadcrumbshow, departbreadcrumborder, departshowposition,
    prateleiraid, departativo, departshowinadm, voa_version)
VALUES (1, 'Calçados', '', '', '', '', '', '/calcados', '_self', false, 1, false, false, false, true, 1, 0, 0, true, true, 0);

INSERT INTO tb_produtos (produtoid, produtoparentid, produtosku, produtopartnumber, produtoguid, produtotipo, produtonome,
    produtokeywords, produtodescricao, produtotemplate, produtotemplatepicturesize, produtourlseo, produtofilename,
    produtourlexterna, produtourlexternatarget, produtopeso, produtoaltura, produtolargura, produtocomprimento,
    produtoestoquemanager, produtoestoque, produtoestoqueminimo, produtoestoquenotificar, produtoestoqueexibir,
    produtomaxcompra, produtomincompra, produtopontostroca, produtogrupodesconto, produtoindice, produtostatus,
    produtoallowgiftpackage, produtogiftpackageid, produtoallowgiftmsg, produtoallowreviews, produtocanbuyalone,
    produtobuybuttontype, produtodiasgarantia, produtoanofabricacao, produtobrinde, fornecedorid, produtoregiaoid,
    regrapagtoid, freteregiaoid, dispoid, colorid, attributeid, produtonewfromdate, produtonewtodate,
    produtoedicaolimitada, produtomaisvendido, produtodestaquedia, produtodatacad, produtodataalt, produtosavecontrol, voa_version)
SELECT id, NULL, 'SKU-' || id, 'SKU-' || id, gen_random_uuid(), 1, nome, '', nome, 'padrao', 145, lower(replace(nome, ' ', '-')), '',
    '', '_self', 500, 10, 20, 30, true, 50, 1, 0, 1, 10, 1, 0, 0, id, true, false, 0, false, true, true, 1, 90, 2026, false,
    0, 0, 1, 0, 0, 0, 0, '2026-01-01', '2026-01-31', false, false, false, '2026-01-01', '2026-01-01', 0, 0
FROM (VALUES (1, 'Tênis de Corrida'), (2, 'Sapato Social'), (3, 'Sandália de Couro')) AS p (id, nome);

INSERT INTO tb_produtos_precos (produtoid, clienteperfilid, precogrupoid, moedaid, moedavalor, produtoipi, precocusto,
    precomarkup1, precocomdesconto, createdate, voa_version)
VALUES (1, 0, 0, 1, 1, 0, 100, 2, 189.90, dbo.getdate(), 0),
       (2, 0, 0, 1, 1, 0, 120, 2, 229.90, dbo.getdate(), 0),
       (3, 0, 0, 1, 1, 0, 40, 2, 79.90, dbo.getdate(), 0);

INSERT INTO tb_produtos_media (produtoid, mediatypeid, produtomediafilename, produtomediaaccountid, produtomediaaccountkey,
    produtomediaaccountsite, voa_version)
SELECT id, 3, 'produto-' || id || '.jpg', '', '', '', 0 FROM generate_series(1, 3) AS id;

INSERT INTO tb_produtos_departamentos (produtoid, departid, voa_version) SELECT id, 1, 0 FROM generate_series(1, 3) AS id;
