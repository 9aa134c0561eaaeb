-- db/03_orders.sql: orders, shopping cart, checkout, coupons, shipping and payment returns
-- (OrderManager, ShoppingCart, Cupom, ShippingCalculator, Bradesco, RedecardManager and Core's OrderSessionCookie).
-- Views over the tables of 01_tables.sql and procedures as PostgreSQL functions (argument names are the
-- SQL Server parameter names in lower case); helpers only these read are named nsvw_orders*/nsfn_orders*.
--
-- Rules the objects share:
--   order additions (tb_pedidos_adicionais.adicionalid): 1 shipping, 3 ad valorem (insurance);
--   order discounts (tb_pedidos_descontos.descontoid): 1 coupon, 2 shipping discount, 3 payment-method discount;
--   cancelled order lines (itempedidocancelado) count nowhere; an order is closed once a payment row of it is finalized;
--   a line's price is the profile's promotional price when lower than its list price (precocusto * precomarkup1);
--   coupons (tb_cupons): in force between cupomdatavalidadeini and -fim, not cupomutilizado, subtotal at least
--   cupommincompra, only for the customer of cupomemail when it is set; cupomtipovalor 1 a value (R$), 2 a percentage
--   of the subtotal, 3 a percentage of each line by its discount group (cupomdescgrupo1..10); the discount is at most
--   the subtotal; cupomtipo 1 is single use (cupomutilizado once applied to an order); free shipping when the postcode
--   is within cupomfretegratiscepini..fim (an empty bound is open), cupomfretegratisbonus being its ceiling;
--   shipping: postcodes as 8 digits (other characters dropped), weights in grams, sizes in cm; carriers active in the
--   channel ("local" 2 telesales, otherwise the store) whose price table (tb_fretes_precos_prazos) covers the postcode
--   and weight and whose limits the load keeps (transpesolimite, transladoembalagemlimite, transvolumemediolimite per
--   unit; 0 no limit); weight charged: the real one, or the cubed one of transcalculoporcubagemtipo (1 air, 2 road) when
--   higher; from transpesoinicioadicional on, each further kg (or part) costs the band's freteprecoadicional; ad valorem
--   and GRIS are percentages of the goods' value, CAT a fee, the toll fretepedagiovalor per fretepedagiofator kg (or
--   part); delivery days: the band's plus the carrier's transprazoadicional; free (value 0, valor_frete_real the price)
--   when every line's shipping region (tb_frete_regioes, in force, its minimum purchase reached) has a free range
--   (tb_frete_gratis_regioes) with the postcode; none when a line's product delivery region
--   (tb_produtos_regioes_entrega, 0 everywhere) leaves the postcode out. No postcode base is in these tables: the
--   address columns of the shipping results stay NULL.

-- ---------------------------------------------------------------- order totals and order views

-- Totals of an order: items (cancelled lines left out), additions, discounts and the total.
CREATE OR REPLACE VIEW dbo.nsvw_totais AS
SELECT p.pedidoid, p.clienteid, s.subtotal, a.adicionalvalor, d.descontovalor,
       greatest(s.subtotal + a.adicionalvalor - d.descontovalor, 0)::numeric(19,4) AS total
FROM dbo.tb_pedidos p
CROSS JOIN LATERAL (SELECT coalesce(sum(i.itemprecofinaldesconto), 0)::numeric(19,4) AS subtotal
                    FROM dbo.tb_pedidos_itens i WHERE i.pedidoid = p.pedidoid AND NOT i.itempedidocancelado) s
CROSS JOIN LATERAL (SELECT coalesce(sum(x.adicionalvalor), 0)::numeric(19,4) AS adicionalvalor
                    FROM dbo.tb_pedidos_adicionais x WHERE x.pedidoid = p.pedidoid) a
CROSS JOIN LATERAL (SELECT coalesce(sum(x.descontovalor), 0)::numeric(19,4) AS descontovalor
                    FROM dbo.tb_pedidos_descontos x WHERE x.pedidoid = p.pedidoid) d;

-- Gift-package charge of an order: each gift line's active package, per unit where the package says so.
CREATE OR REPLACE VIEW dbo.nsvw_totalembalagem AS
SELECT i.pedidoid,
       sum(CASE WHEN e.embalagemporunidade THEN e.embalagemvalor * i.itemquantidade ELSE e.embalagemvalor END)::numeric(19,4) AS embalagemvalor
FROM dbo.tb_pedidos_itens i
JOIN dbo.tb_embalagens e ON e.embalagemid = i.embalagemid AND e.embalagemativo
WHERE i.itemgift AND NOT i.itempedidocancelado
GROUP BY i.pedidoid;

-- An order found by its code (OrderManager.Recover): its customer, the customer's access key and whether it was paid.
CREATE OR REPLACE VIEW dbo.nsvw_pedidorecuperar AS
SELECT p.pedidoid, p.pedidocodigo, p.pedidocodigotemp, coalesce(p.clienteid, 0) AS clienteid, c.clienteaccesscontroler,
       coalesce((SELECT bool_or(g.pedidopagtofinalizado) FROM dbo.tb_pedidos_pagamentos g WHERE g.pedidoid = p.pedidoid), false) AS pedidopagtofinalizado
FROM dbo.tb_pedidos p
LEFT JOIN dbo.tb_clientes c ON c.clienteid = p.clienteid;

-- The whole order: delivery, totals, latest payment with the gateways' returns, customer, carrier, partner, status.
CREATE OR REPLACE VIEW dbo.nsvw_pedidos AS
SELECT p.pedidoid, p.pedidocodigo, p.pedidodata, p.clienteid, p.parceiroid,
       p.endentregatipo, p.endentreganome, coalesce(p.endentregarazaosocial, '') AS endentregarazaosocial,
       coalesce(p.endentregacpfcnpj, '') AS endentregacpfcnpj, coalesce(p.endentregargie, '') AS endentregargie,
       p.endentregarua, p.endentreganumero, coalesce(p.endentregacompl, '') AS endentregacompl,
       coalesce(p.endentregabairro, '') AS endentregabairro, p.endentregacidade, p.endentregauf, p.endentregapais,
       p.endentregacep, p.endentregacepvalido, p.endentregareferencia, coalesce(p.endentregatelefone, '') AS endentregatelefone,
       coalesce(p.endentregacodibge, '') AS endentregacodibge, coalesce(p.pedidotrackingid, '') AS pedidotrackingid,
       p.pedidoentregaprazo, p.pedidoentregadata, p.pedidoentregaperiodo, p.pedidotextoapoio, p.pedidoexibirpostit,
       p.pedidoinfoadicionais, p.pedidorecibocliente, p.pedidoorigem, p.pedidonfemitida, p.pedidonfdataemissao, p.pedidonfnumero,
       p.pedidonfpresente, p.pedidoemitirnf, p.pedidoemitirnfdesconto, p.pedidocodigofiscal, p.pedidocontribuinte,
       p.impostovalor, p.impostodeducao, p.pedidocodigotemp, p.statusid, p.pedidostatusdate,
       coalesce(p.pedidosessionid, '') AS pedidosessionid, p.pedidodataenvio, p.pedidocupom, p.pedidovendedor,
       t.subtotal, t.total, t.adicionalvalor, t.descontovalor,
       coalesce(g.pedidopagtodepositobanco, 0) AS pedidopagtodepositobanco,
       coalesce(g.pedidopagtocontraentrega, 0) AS pedidopagtocontraentrega,
       coalesce(g.pedidopagtoboletobanco, 0) AS pedidopagtoboletobanco,
       coalesce(g.pedidonumeroboleto, 0) AS pedidonumeroboleto,
       coalesce(g.pedidopagtodepositoidentificado, 0) AS pedidopagtodepositoidentificado,
       c.userid, c.clienteemail, c.clientetipopessoa, c.clientenome, c.clienteapelido,
       coalesce(c.clientenomefantasia, '') AS clientenomefantasia, coalesce(c.clientecontato, '') AS clientecontato,
       coalesce(c.clientecpfcnpj, '') AS clientecpfcnpj, coalesce(c.clientergie, '') AS clientergie,
       c.clienteendtipo, c.clienteendrua, c.clienteendnumero, coalesce(c.clienteendcompl, '') AS clienteendcompl,
       coalesce(c.clienteendbairro, '') AS clienteendbairro, c.clienteendcidade, c.clienteenduf, c.clienteendpais, c.clienteendcep,
       coalesce(c.clienteendcepvalido, false) AS clienteendcepvalido, c.clientefoneres,
       coalesce(c.clientefonecel, '') AS clientefonecel, coalesce(c.clientefonecom, '') AS clientefonecom,
       c.clientetextoapoio, c.clienteinfoadicional, c.clientedatacad, c.clientedataacesso,
       coalesce(c.clientebloqueado, false) AS clientebloqueado, c.clientemotivobloqueio, c.clienteperfilid,
       c.clienteenviarnews, c.clienteenviarsms, c.clientetipotributacao, coalesce(c.clienteip, '') AS clienteip,
       c.empresarioclientecod, coalesce(c.clientenascimento, timestamp '1900-01-01') AS clientenascimento,
       p.transid, coalesce(tr.transnome, '') AS transnome,
       coalesce(pa.parceirorazaosocial, '') AS parceironomerazaosocial, coalesce(pa.parceirocomissao, 0)::numeric(19,4) AS parceirocomissao,
       coalesce(pa.parceiroativo, false) AS parceiroativo,
       st.statusnome, st.statusdescricao,
       coalesce(fp.pagtonome, '') AS pagtonome,
       coalesce(cfg.visa, '') AS cartaovisamodooperacao, coalesce(cfg.master, '') AS cartaomastercardmodooperacao,
       coalesce(cfg.diners, '') AS cartaodinersmodooperacao, coalesce(cfg.amex, '') AS cartaoamexmodooperacao,
       coalesce(cfg.hiper, '') AS cartaohipercardmodooperacao, coalesce(cfg.aura, '') AS cartaoauramodooperacao,
       coalesce(cfg.proprio, '') AS cartaopropriomodooperacao,
       coalesce(g.pedidopagtoonlinecodigoerro, '') AS pedidopagtoonlinecodigoerro,
       coalesce(g.pedidopagtoonlinedescricaoerro, '') AS pedidopagtoonlinedescricaoerro,
       coalesce(g.pedidopagtoonlineprice, '') AS pedidopagtoonlineprice,
       coalesce(g.pedidopagtoonlineauthent, '') AS pedidopagtoonlineauthent,
       coalesce(g.pedidopagtoonlinecodigoautorizacao, '') AS pedidopagtoonlinecodigoautorizacao,
       coalesce(g.pedidopagtoonlinecapturacodigo, '') AS pedidopagtoonlinecapturacodigo,
       coalesce(g.pedidopagtoonlinecapturadescricao, '') AS pedidopagtoonlinecapturadescricao,
       coalesce(g.pedidopagtoonlinecapturacap, '') AS pedidopagtoonlinecapturacap,
       coalesce(g.pedidopagtoonlinetipo, '') AS pedidopagtoonlinetipo,
       coalesce(g.pedidopagtoonlinevisatid, '') AS pedidopagtoonlinevisatid,
       coalesce(g.pedidopagtoonlinevisabank, '') AS pedidopagtoonlinevisabank,
       coalesce(g.pedidopagtoonlinevisahash, '') AS pedidopagtoonlinevisahash,
       coalesce(g.pedidopagtoofflinecch, '') AS pedidopagtoofflinecch, coalesce(g.pedidopagtoofflinecct, '') AS pedidopagtoofflinecct,
       coalesce(g.pedidopagtoofflineccd, '') AS pedidopagtoofflineccd, coalesce(g.pedidopagtoofflineccn, '') AS pedidopagtoofflineccn,
       coalesce(g.pedidopagtoofflineccs, '') AS pedidopagtoofflineccs, coalesce(g.pedidopagtoofflinecce, '') AS pedidopagtoofflinecce,
       coalesce(g.pedidopagtoofflineccpf, '') AS pedidopagtoofflineccpf,
       coalesce(g.pedidopagtospsmerchantid, '') AS pedidopagtospsmerchantid, coalesce(g.pedidopagtospscod, '') AS pedidopagtospscod,
       coalesce(g.pedidopagtospscctype, '') AS pedidopagtospscctype, coalesce(g.pedidopagtospsccname, '') AS pedidopagtospsccname,
       coalesce(g.pedidopagtospsccemail, '') AS pedidopagtospsccemail, coalesce(g.pedidopagtospsnumparc, 0) AS pedidopagtospsnumparc,
       coalesce(g.pedidopagtospsvalparc, 0)::numeric(19,4) AS pedidopagtospsvalparc,
       coalesce(g.pedidopagtospsvaltotal, 0)::numeric(19,4) AS pedidopagtospsvaltotal,
       coalesce(g.pedidopagtospsprazo, 0) AS pedidopagtospsprazo, coalesce(g.pedidopagtospstipopagto, 0) AS pedidopagtospstipopagto,
       coalesce(g.pedidopagtospsassinatura, '') AS pedidopagtospsassinatura,
       coalesce(g.pedidopagtospsmetodopagto, '') AS pedidopagtospsmetodopagto,
       coalesce(g.pedidopagtospsdatacompra, timestamp '1900-01-01') AS pedidopagtospsdatacompra,
       coalesce(g.pedidopagtospsstatus, 0) AS pedidopagtospsstatus,
       coalesce(g.pedidopagtospsprotocolofin, '') AS pedidopagtospsprotocolofin,
       coalesce(g.pedidopagtospsboletofin, '') AS pedidopagtospsboletofin,
       coalesce(g.pedidopagtorc_data_tran, '') AS pedidopagtorc_data_tran, coalesce(g.pedidopagtorc_nrcartao, '') AS pedidopagtorc_nrcartao,
       coalesce(g.pedidopagtorc_origem_bin, '') AS pedidopagtorc_origem_bin, coalesce(g.pedidopagtorc_numautor, '') AS pedidopagtorc_numautor,
       coalesce(g.pedidopagtorc_numcv, '') AS pedidopagtorc_numcv, coalesce(g.pedidopagtorc_numautent, '') AS pedidopagtorc_numautent,
       coalesce(g.pedidopagtorc_numsqn, '') AS pedidopagtorc_numsqn, coalesce(g.pedidopagtorc_pax1, '') AS pedidopagtorc_pax1,
       coalesce(g.pedidopagtorc_transacao, '') AS pedidopagtorc_transacao, coalesce(g.pedidopagtorc_transorig, '') AS pedidopagtorc_transorig,
       coalesce(g.pedidopagtorc_parcelas, '') AS pedidopagtorc_parcelas, coalesce(g.pedidopagtorc_distribuidor, '') AS pedidopagtorc_distribuidor,
       coalesce(g.pedidopagtorc_total, '') AS pedidopagtorc_total, coalesce(g.pedidopagtorc_codret, '') AS pedidopagtorc_codret,
       coalesce(g.pedidopagtorc_msgret, '') AS pedidopagtorc_msgret, coalesce(g.pedidopagtorc_data_expi, '') AS pedidopagtorc_data_expi,
       coalesce(g.pedidopagtorc_respavs, '') AS pedidopagtorc_respavs, coalesce(g.pedidopagtorc_msgavs, '') AS pedidopagtorc_msgavs,
       coalesce(g.pedidopagtofinalizado, false) AS pedidopagtofinalizado, coalesce(g.pedidopagtoonline, false) AS pedidopagtoonline,
       coalesce(g.pedidopagtoparcelavalor, 0)::numeric(19,4) AS pedidopagtoparcelavalor,
       coalesce(g.pedidopagtoparcelas, 0) AS pedidopagtoparcelas,
       coalesce(g.pedidopagtotaxajuros, 0)::numeric(19,4) AS pedidopagtotaxajuros,
       coalesce(g.pagtoid, 0) AS pagtoid,
       w.itempesototal, c.clientesexo,
       coalesce(g.pedidoipaddress, '') AS pedidoipaddress, coalesce(p.pedidomsgcartao, '') AS pedidomsgcartao,
       g.pedidopagtoboletovencimento
FROM dbo.tb_pedidos p
JOIN dbo.nsvw_totais t ON t.pedidoid = p.pedidoid
LEFT JOIN LATERAL (SELECT * FROM dbo.tb_pedidos_pagamentos x WHERE x.pedidoid = p.pedidoid ORDER BY x.pedidopagtoid DESC LIMIT 1) g ON true
LEFT JOIN dbo.tb_clientes c ON c.clienteid = p.clienteid
LEFT JOIN dbo.tb_frete_transportadoras tr ON tr.transid = p.transid
LEFT JOIN dbo.tb_parceiros pa ON pa.parceiroid = p.parceiroid
LEFT JOIN dbo.tb_pedidos_status st ON st.statusid = p.statusid
LEFT JOIN dbo.tb_formas_pagto fp ON fp.pagtoid = g.pagtoid
CROSS JOIN LATERAL (SELECT sum(i.itempesototal)::integer AS itempesototal FROM dbo.tb_pedidos_itens i
                    WHERE i.pedidoid = p.pedidoid AND NOT i.itempedidocancelado) w
CROSS JOIN LATERAL (SELECT max(f.formapagtofieldvalue) FILTER (WHERE f.formapagtofieldname = 'CartaoVisaModoOperacao') AS visa,
                           max(f.formapagtofieldvalue) FILTER (WHERE f.formapagtofieldname = 'CartaoMasterCardModoOperacao') AS master,
                           max(f.formapagtofieldvalue) FILTER (WHERE f.formapagtofieldname = 'CartaoDinersModoOperacao') AS diners,
                           max(f.formapagtofieldvalue) FILTER (WHERE f.formapagtofieldname = 'CartaoAmexModoOperacao') AS amex,
                           max(f.formapagtofieldvalue) FILTER (WHERE f.formapagtofieldname = 'CartaoHipercardModoOperacao') AS hiper,
                           max(f.formapagtofieldvalue) FILTER (WHERE f.formapagtofieldname = 'CartaoAuraModoOperacao') AS aura,
                           max(f.formapagtofieldvalue) FILTER (WHERE f.formapagtofieldname = 'CartaoProprioModoOperacao') AS proprio
                    FROM dbo.tb_formas_pagto_config f) cfg;

-- ---------------------------------------------------------------- cart views

-- First picture of a product (lowest media type, then lowest media id), with its media type's URL.
CREATE OR REPLACE VIEW dbo.nsvw_ordersprodutoimagem AS
SELECT DISTINCT ON (m.produtoid) m.produtoid, mt.mediatypeurl, m.produtomediafilename
FROM dbo.tb_produtos_media m
JOIN dbo.tb_media_types mt ON mt.mediatypeid = m.mediatypeid
ORDER BY m.produtoid, m.mediatypeid, m.produtomediaid;

-- Cart lines with the product's limits, availability text, the line's shipping region and the product's picture.
CREATE OR REPLACE VIEW dbo.nsvw_produtoscarrinho AS
SELECT i.itemid, i.pedidoid, i.produtoid, i.produtosku, i.itemdatapedido, i.itemdescricao, i.itemtipo, i.itemfilenameorurl,
       i.itemquantidade, i.itemprecovenda, i.itemdesconto, i.itemprecofinal, i.itemprecofinaldesconto, i.itempeso,
       i.itemestoqueatual, i.itemgrupodesconto, i.itemgift, i.itemcanbuyalone, i.itemprazoassinatura, i.itemassinaturainicio,
       i.itemassinaturafim, i.embalagemid, i.regrapagtoid, i.freteregiaoid, i.produtoregiaoid,
       coalesce(d.dispotexto, '') AS dispotexto,
       coalesce(r.freteregiaomincompra, 0)::numeric(19,4) AS freteregiaomincompra,
       coalesce(r.freteregiaodataini, timestamp '1900-01-01') AS freteregiaodataini,
       coalesce(r.freteregiaodatafim, timestamp '1900-01-01') AS freteregiaodatafim,
       coalesce(r.freteregiaoicone, '') AS freteregiaoicone,
       img.mediatypeurl, img.produtomediafilename,
       coalesce(pr.produtoallowgiftpackage, false) AS produtoallowgiftpackage,
       coalesce(pr.produtomaxcompra, 0) AS produtomaxcompra, coalesce(pr.produtomincompra, 0) AS produtomincompra
FROM dbo.tb_pedidos_itens i
LEFT JOIN dbo.tb_produtos pr ON pr.produtoid = i.produtoid
LEFT JOIN dbo.tb_produtos_disponibilidades d ON d.dispoid = pr.dispoid
LEFT JOIN dbo.tb_frete_regioes r ON r.freteregiaoid = i.freteregiaoid
LEFT JOIN dbo.nsvw_ordersprodutoimagem img ON img.produtoid = i.produtoid
WHERE NOT i.itempedidocancelado;

-- Cart lines with what the product allows for gifts (package, message) and its picture.
CREATE OR REPLACE VIEW dbo.nsvw_giftscarrinho AS
SELECT i.itemid, i.pedidoid, i.produtoid, i.produtosku, i.itemdescricao, i.itemprecofinaldesconto, i.itemgift, i.itemgiftmsg,
       i.embalagemid, img.mediatypeurl, img.produtomediafilename,
       coalesce(pr.produtoallowgiftpackage, false) AS produtoallowgiftpackage,
       coalesce(pr.produtogiftpackageid, 0) AS produtogiftpackageid,
       coalesce(pr.produtoallowgiftmsg, false) AS produtoallowgiftmsg
FROM dbo.tb_pedidos_itens i
LEFT JOIN dbo.tb_produtos pr ON pr.produtoid = i.produtoid
LEFT JOIN dbo.nsvw_ordersprodutoimagem img ON img.produtoid = i.produtoid
WHERE NOT i.itempedidocancelado;

-- Cart lines for the analytics script: the product's (first) department, the order's totals and the buyer's city/state.
CREATE OR REPLACE VIEW dbo.nsvw_basketgoogleanalytics AS
SELECT i.pedidoid, i.produtosku, i.itemdescricao, i.itemquantidade, i.itemprecofinal, i.itemprecofinaldesconto,
       (SELECT dp.departnome FROM dbo.tb_produtos_departamentos pd JOIN dbo.tb_departamentos dp ON dp.departid = pd.departid
        WHERE pd.produtoid = i.produtoid ORDER BY pd.produtodepid LIMIT 1) AS departnome,
       t.adicionalvalor, t.descontovalor, t.total,
       coalesce(c.clienteendcidade, p.endentregacidade, '') AS clienteendcidade,
       coalesce(c.clienteenduf, p.endentregauf, '') AS clienteenduf
FROM dbo.tb_pedidos_itens i
JOIN dbo.tb_pedidos p ON p.pedidoid = i.pedidoid
JOIN dbo.nsvw_totais t ON t.pedidoid = i.pedidoid
LEFT JOIN dbo.tb_clientes c ON c.clienteid = p.clienteid
WHERE NOT i.itempedidocancelado;

-- ---------------------------------------------------------------- opening an order, cart procedures

-- Opens a visitor's order (partner prt when active), with an open payment row and the visit's data: 0, or -1 on error.
CREATE OR REPLACE FUNCTION dbo.nsp_pedido_abrir(prt integer, dadosacesso text)
RETURNS TABLE(errorcode integer, pedidoid bigint, pedidocodigo uuid) LANGUAGE plpgsql AS $$
#variable_conflict use_column
DECLARE
    v_id bigint;
    v_codigo uuid := gen_random_uuid();
    v_agora timestamp := dbo.getdate();
    v_parceiro integer;
BEGIN
    SELECT pa.parceiroid INTO v_parceiro FROM dbo.tb_parceiros pa WHERE pa.parceiroid = nsp_pedido_abrir.prt AND pa.parceiroativo;
    INSERT INTO dbo.tb_pedidos (pedidocodigo, pedidodata, clienteid, parceiroid, transid, statusid, pedidostatusdate, pedidodataenvio,
        pedidocupom, pedidovendedor, endentregatipo, endentreganome, endentregarua, endentreganumero, endentregacidade, endentregauf,
        endentregapais, endentregacep, endentregacepvalido, endentregareferencia, pedidoentregaprazo, pedidoentregadata,
        pedidoentregaperiodo, pedidotextoapoio, pedidoexibirpostit, pedidoinfoadicionais, pedidorecibocliente, pedidoorigem,
        pedidonfemitida, pedidonfdataemissao, pedidonfnumero, pedidonfpresente, pedidoemitirnf, pedidoemitirnfdesconto,
        pedidocodigofiscal, pedidocontribuinte, impostovalor, impostodeducao, pedidocodigotemp, voa_version)
    VALUES (v_codigo, v_agora, 0, coalesce(v_parceiro, 0), 0, 1, v_agora, '1900-01-01',
        '', '', 'C', '', '', '', '', '',
        '', '', false, '', 0, '1900-01-01',
        '', '', false, '', false, 1,
        false, '1900-01-01', '', false, false, false,
        '', 0, 0, 0, upper(left(replace(v_codigo::text, '-', ''), 22)), 0)
    RETURNING pedidoid INTO v_id;
    INSERT INTO dbo.tb_pedidos_pagamentos (pedidoid, pedidopagtodatacad, pedidopagtofinalizado, pagtoid, pedidopagtoonline, voa_version)
    VALUES (v_id, v_agora, false, 0, false, 0);
    INSERT INTO dbo.tb_pedidos_dados_acesso (pedidoid, dadosacesso, voa_version) VALUES (v_id, nsp_pedido_abrir.dadosacesso, 0);
    RETURN QUERY SELECT 0, v_id, v_codigo;
EXCEPTION WHEN OTHERS THEN
    RETURN QUERY SELECT -1, NULL::bigint, NULL::uuid;
END $$;

-- Units in an order's cart.
CREATE OR REPLACE FUNCTION dbo.nsp_shopcart_countitems(pedidoid bigint)
RETURNS integer LANGUAGE sql STABLE AS $$
    SELECT coalesce(sum(i.itemquantidade), 0)::integer FROM dbo.tb_pedidos_itens i
    WHERE i.pedidoid = nsp_shopcart_countitems.pedidoid AND NOT i.itempedidocancelado;
$$;

-- Unit price of a product for a customer profile: the promotional price when it is lower than the list price.
CREATE OR REPLACE FUNCTION dbo.nsfn_orderspreco(produtoid integer, clienteperfilid integer)
RETURNS numeric LANGUAGE sql STABLE AS $$
    SELECT CASE WHEN s.precocomdesconto > 0 AND s.precocomdesconto < s.precosemdesconto THEN s.precocomdesconto ELSE s.precosemdesconto END
    FROM dbo.tb_produtos_precos s
    WHERE s.produtoid = nsfn_orderspreco.produtoid AND s.clienteperfilid = nsfn_orderspreco.clienteperfilid
    ORDER BY s.precoid LIMIT 1;
$$;

-- Cart brought up to date (profile's prices, stock, limits; dead lines removed): 0, -1 closed, -2 failed, -3 no order.
CREATE OR REPLACE FUNCTION dbo.nsp_checkstockpricebasket(pedidoid bigint, clienteperfilid integer)
RETURNS integer LANGUAGE plpgsql AS $$
#variable_conflict use_column
DECLARE
    r record;
    v_preco numeric;
    v_qtd integer;
BEGIN
    IF NOT EXISTS (SELECT 1 FROM dbo.tb_pedidos p WHERE p.pedidoid = nsp_checkstockpricebasket.pedidoid) THEN
        RETURN -3;
    END IF;
    IF EXISTS (SELECT 1 FROM dbo.tb_pedidos_pagamentos g WHERE g.pedidoid = nsp_checkstockpricebasket.pedidoid AND g.pedidopagtofinalizado) THEN
        RETURN -1;
    END IF;
    BEGIN
        FOR r IN SELECT i.itemid, i.itemquantidade, pr.produtoid, pr.produtostatus, pr.produtoestoque, pr.produtoestoquemanager,
                        pr.produtomaxcompra, pr.produtomincompra, s.produtoipi, s.precomarkup1
                 FROM dbo.tb_pedidos_itens i
                 LEFT JOIN dbo.tb_produtos pr ON pr.produtoid = i.produtoid
                 LEFT JOIN LATERAL (SELECT x.produtoipi, x.precomarkup1 FROM dbo.tb_produtos_precos x
                                    WHERE x.produtoid = i.produtoid AND x.clienteperfilid = nsp_checkstockpricebasket.clienteperfilid
                                    ORDER BY x.precoid LIMIT 1) s ON true
                 WHERE i.pedidoid = nsp_checkstockpricebasket.pedidoid AND NOT i.itempedidocancelado
        LOOP
            v_preco := CASE WHEN r.produtoid IS NULL THEN NULL ELSE dbo.nsfn_orderspreco(r.produtoid, nsp_checkstockpricebasket.clienteperfilid) END;
            v_qtd := least(r.itemquantidade, r.produtomaxcompra);
            v_qtd := greatest(v_qtd, r.produtomincompra);
            IF r.produtoestoquemanager THEN
                v_qtd := least(v_qtd, r.produtoestoque);
            END IF;
            IF r.produtoid IS NULL OR NOT r.produtostatus OR coalesce(v_preco, 0) <= 0 OR v_qtd <= 0 THEN
                DELETE FROM dbo.tb_pedidos_itens i WHERE i.itemid = r.itemid;
            ELSE
                UPDATE dbo.tb_pedidos_itens i
                SET itemprecovenda = v_preco, itemipi = r.produtoipi, itemmarkup = r.precomarkup1,
                    itemestoqueatual = r.produtoestoque, itemquantidade = v_qtd
                WHERE i.itemid = r.itemid;
            END IF;
        END LOOP;
    EXCEPTION WHEN OTHERS THEN
        RETURN -2;
    END;
    RETURN 0;
END $$;

-- ---------------------------------------------------------------- payment rules

-- Installment rules of a payment rule in force for a total within its range, on active payment methods.
CREATE OR REPLACE FUNCTION dbo.nsp_getregrasparcelamento(regrapagtoid integer, totalcompra numeric)
RETURNS TABLE(regrapagtoid integer, pagtoid integer, pagtonome varchar, regrapagtofaixaini numeric, regrapagtofaixafim numeric,
              regraparcminima numeric, regraparcsemjuros integer, regraparccomjuros integer, regraparctaxajuros numeric,
              regraparcdesconto numeric, regrapagtoprioridade integer, precototal numeric)
LANGUAGE sql STABLE AS $$
    SELECT r.regrapagtoid, rp.pagtoid, fp.pagtonome, r.regrapagtofaixaini, r.regrapagtofaixafim, rp.regraparcminima, rp.regraparcsemjuros,
           rp.regraparccomjuros, rp.regraparctaxajuros, rp.regraparcdesconto, r.regrapagtoprioridade,
           nsp_getregrasparcelamento.totalcompra::numeric(19,4)
    FROM dbo.tb_regras_pagamento r
    JOIN dbo.tb_regras_parcelamento rp ON rp.regrapagtoid = r.regrapagtoid
    JOIN dbo.tb_formas_pagto fp ON fp.pagtoid = rp.pagtoid AND fp.ativo
    WHERE r.regrapagtoid = nsp_getregrasparcelamento.regrapagtoid
      AND dbo.getdate() BETWEEN r.regrapagtodataini AND r.regrapagtodatafim
      AND nsp_getregrasparcelamento.totalcompra BETWEEN r.regrapagtofaixaini AND r.regrapagtofaixafim
    ORDER BY r.regrapagtoprioridade, fp.pagtoordenacao, rp.pagtoid;
$$;

-- Cash-payment discounts of a payment rule in force for a total within its range, on active payment methods.
CREATE OR REPLACE FUNCTION dbo.nsp_getregrasdescontovista(regrapagtoid integer, totalcompra numeric)
RETURNS TABLE(regrapagtoid integer, pagtoid integer, pagtonome varchar, regraparcminima numeric, regraparcdesconto numeric,
              regrapagtoprioridade integer, regrapagtodataini timestamp, regrapagtodatafim timestamp,
              pagtominimo integer, pagtomaximo integer)
LANGUAGE sql STABLE AS $$
    SELECT r.regrapagtoid, rp.pagtoid, fp.pagtonome, rp.regraparcminima, rp.regraparcdesconto, r.regrapagtoprioridade,
           r.regrapagtodataini, r.regrapagtodatafim, fp.pagtominimo, fp.pagtomaximo
    FROM dbo.tb_regras_pagamento r
    JOIN dbo.tb_regras_parcelamento rp ON rp.regrapagtoid = r.regrapagtoid AND rp.regraparcdesconto > 0
    JOIN dbo.tb_formas_pagto fp ON fp.pagtoid = rp.pagtoid AND fp.ativo
    WHERE r.regrapagtoid = nsp_getregrasdescontovista.regrapagtoid
      AND dbo.getdate() BETWEEN r.regrapagtodataini AND r.regrapagtodatafim
      AND nsp_getregrasdescontovista.totalcompra BETWEEN r.regrapagtofaixaini AND r.regrapagtofaixafim
    ORDER BY r.regrapagtoprioridade, rp.regraparcdesconto DESC, rp.pagtoid;
$$;

-- ---------------------------------------------------------------- checkout

-- Identified-deposit number of an order, kept on its payment; a new one is the store's next (tb_config.confignumdeposito).
CREATE OR REPLACE FUNCTION dbo.nsp_geradepositoidentificado(pedidoid bigint)
RETURNS TABLE(depositoidentificado integer) LANGUAGE plpgsql AS $$
#variable_conflict use_column
DECLARE
    v_pagto integer;
    v_numero integer;
BEGIN
    SELECT g.pedidopagtoid, g.pedidopagtodepositoidentificado INTO v_pagto, v_numero
    FROM dbo.tb_pedidos_pagamentos g WHERE g.pedidoid = nsp_geradepositoidentificado.pedidoid ORDER BY g.pedidopagtoid DESC LIMIT 1;
    IF v_pagto IS NULL THEN
        RETURN;
    END IF;
    IF coalesce(v_numero, 0) <= 0 THEN
        UPDATE dbo.tb_config c SET confignumdeposito = c.confignumdeposito + 1
        WHERE c.configid = (SELECT min(x.configid) FROM dbo.tb_config x)
        RETURNING c.confignumdeposito INTO v_numero;
        IF v_numero IS NULL THEN
            RETURN;
        END IF;
        UPDATE dbo.tb_pedidos_pagamentos g SET pedidopagtodepositoidentificado = v_numero WHERE g.pedidopagtoid = v_pagto;
    END IF;
    RETURN QUERY SELECT v_numero;
END $$;

-- Card typed for an offline card payment, kept on the order's payment: 0 saved, -1 no payment, -2 already paid.
CREATE OR REPLACE FUNCTION dbo.nsp_savecreditcardinfo(pedidoid bigint, pagtoid integer, pedidopagtoparcelas integer,
    pedidopagtoparcelavalor numeric, pedidopagtotaxajuros numeric, pedidopagtoofflinecch text, pedidopagtoofflinecct text,
    pedidopagtoofflineccd text, pedidopagtoofflineccn text, pedidopagtoofflineccs text, pedidopagtoofflinecce text,
    pedidopagtoofflineccpf text, pedidoipaddress text)
RETURNS integer LANGUAGE plpgsql AS $$
#variable_conflict use_column
DECLARE
    v_pagto integer;
    v_fim boolean;
BEGIN
    SELECT g.pedidopagtoid, coalesce(g.pedidopagtofinalizado, false) INTO v_pagto, v_fim
    FROM dbo.tb_pedidos_pagamentos g WHERE g.pedidoid = nsp_savecreditcardinfo.pedidoid ORDER BY g.pedidopagtoid DESC LIMIT 1;
    IF v_pagto IS NULL THEN
        RETURN -1;
    ELSIF v_fim THEN
        RETURN -2;
    END IF;
    UPDATE dbo.tb_pedidos_pagamentos g
    SET pagtoid = nsp_savecreditcardinfo.pagtoid, pedidopagtoparcelas = nsp_savecreditcardinfo.pedidopagtoparcelas,
        pedidopagtoparcelavalor = nsp_savecreditcardinfo.pedidopagtoparcelavalor,
        pedidopagtotaxajuros = nsp_savecreditcardinfo.pedidopagtotaxajuros, pedidopagtoonline = false,
        pedidopagtoofflinecch = nsp_savecreditcardinfo.pedidopagtoofflinecch, pedidopagtoofflinecct = nsp_savecreditcardinfo.pedidopagtoofflinecct,
        pedidopagtoofflineccd = nsp_savecreditcardinfo.pedidopagtoofflineccd, pedidopagtoofflineccn = nsp_savecreditcardinfo.pedidopagtoofflineccn,
        pedidopagtoofflineccs = nsp_savecreditcardinfo.pedidopagtoofflineccs, pedidopagtoofflinecce = nsp_savecreditcardinfo.pedidopagtoofflinecce,
        pedidopagtoofflineccpf = nsp_savecreditcardinfo.pedidopagtoofflineccpf, pedidoipaddress = nsp_savecreditcardinfo.pedidoipaddress
    WHERE g.pedidopagtoid = v_pagto;
    RETURN 0;
END $$;

-- Receipt of a customer's order (flag and a history line): 0 done, -1 no such order of this customer.
CREATE OR REPLACE FUNCTION dbo.nsp_recibopedido(pedidoid bigint, clienteid integer, detalhe_descricao text, recibo_cliente boolean)
RETURNS integer LANGUAGE plpgsql AS $$
#variable_conflict use_column
BEGIN
    UPDATE dbo.tb_pedidos p SET pedidorecibocliente = coalesce(nsp_recibopedido.recibo_cliente, false), pedidostatusdate = dbo.getdate()
    WHERE p.pedidoid = nsp_recibopedido.pedidoid AND p.clienteid = nsp_recibopedido.clienteid AND p.clienteid > 0;
    IF NOT FOUND THEN
        RETURN -1;
    END IF;
    INSERT INTO dbo.tb_pedidos_detalhes (pedidoid, pedidodetalhedate, pedidodetalhedescr, voa_version)
    VALUES (nsp_recibopedido.pedidoid, dbo.getdate(), coalesce(nsp_recibopedido.detalhe_descricao, ''), 0);
    RETURN 0;
END $$;

-- Checkout close (payment, lines, visit, ad valorem, discount, receipt): 0, -1 no order, -2 closed, -3 no payment/lines, -4 no receipt.
CREATE OR REPLACE FUNCTION dbo.nsp_pedidosupdatefechamento(pedidoid bigint, dadosacesso text, pagtoid integer, pagtodepositobanco integer,
    advalorem double precision, updaterecibo boolean, pedidopagtoparcelas integer, pedidopagtoparcelavalor numeric,
    pedidopagtotaxajuros numeric, pedidopagtodesconto numeric, pedidopagtopercentualdesconto numeric, pedidoipaddress text)
RETURNS integer LANGUAGE plpgsql AS $$
#variable_conflict use_column
DECLARE
    v_cliente integer;
    v_agora timestamp := dbo.getdate();
    v_pid bigint := nsp_pedidosupdatefechamento.pedidoid;
BEGIN
    SELECT coalesce(p.clienteid, 0) INTO v_cliente FROM dbo.tb_pedidos p WHERE p.pedidoid = v_pid;
    IF NOT FOUND THEN
        RETURN -1;
    END IF;
    IF EXISTS (SELECT 1 FROM dbo.tb_pedidos_pagamentos g WHERE g.pedidoid = v_pid AND g.pedidopagtofinalizado) THEN
        RETURN -2;
    END IF;
    BEGIN
        UPDATE dbo.tb_pedidos_pagamentos g
        SET pagtoid = nsp_pedidosupdatefechamento.pagtoid, pedidopagtodepositobanco = nsp_pedidosupdatefechamento.pagtodepositobanco,
            pedidopagtoparcelas = nsp_pedidosupdatefechamento.pedidopagtoparcelas,
            pedidopagtoparcelavalor = nsp_pedidosupdatefechamento.pedidopagtoparcelavalor,
            pedidopagtotaxajuros = nsp_pedidosupdatefechamento.pedidopagtotaxajuros,
            pedidoipaddress = nsp_pedidosupdatefechamento.pedidoipaddress,
            pedidopagtofinalizado = true, pedidopagtodatacad = v_agora
        WHERE g.pedidopagtoid = (SELECT max(x.pedidopagtoid) FROM dbo.tb_pedidos_pagamentos x WHERE x.pedidoid = v_pid);
        IF NOT FOUND THEN
            RAISE EXCEPTION 'sem pagamento' USING ERRCODE = 'P0003';
        END IF;
        UPDATE dbo.tb_pedidos_itens i SET itempedidofinalizado = true, itemdatapedido = v_agora
        WHERE i.pedidoid = v_pid AND NOT i.itempedidocancelado;
        IF NOT FOUND THEN
            RAISE EXCEPTION 'sem itens' USING ERRCODE = 'P0003';
        END IF;
        UPDATE dbo.tb_pedidos p SET pedidodata = v_agora, pedidostatusdate = v_agora WHERE p.pedidoid = v_pid;
        INSERT INTO dbo.tb_pedidos_dados_acesso (pedidoid, dadosacesso, voa_version) VALUES (v_pid, nsp_pedidosupdatefechamento.dadosacesso, 0);
        DELETE FROM dbo.tb_pedidos_adicionais a WHERE a.pedidoid = v_pid AND a.adicionalid = 3;
        IF coalesce(nsp_pedidosupdatefechamento.advalorem, 0) > 0 THEN
            INSERT INTO dbo.tb_pedidos_adicionais (pedidoid, adicionalid, adicionalpercentual, adicionalvalor, adicionaldescr, voa_version)
            VALUES (v_pid, 3, 0, round(nsp_pedidosupdatefechamento.advalorem::numeric, 2), 'Ad valorem', 0);
        END IF;
        DELETE FROM dbo.tb_pedidos_descontos d WHERE d.pedidoid = v_pid AND d.descontoid = 3;
        IF coalesce(nsp_pedidosupdatefechamento.pedidopagtodesconto, 0) > 0 THEN
            INSERT INTO dbo.tb_pedidos_descontos (pedidoid, descontoid, descontopercentual, descontovalor, descontodescr, voa_version)
            VALUES (v_pid, 3, coalesce(nsp_pedidosupdatefechamento.pedidopagtopercentualdesconto, 0),
                    nsp_pedidosupdatefechamento.pedidopagtodesconto, 'Desconto da forma de pagamento', 0);
        END IF;
        IF nsp_pedidosupdatefechamento.updaterecibo AND
           dbo.nsp_recibopedido(v_pid, v_cliente, 'Pedido recebido.', true) <> 0 THEN
            RAISE EXCEPTION 'recibo' USING ERRCODE = 'P0004';
        END IF;
    EXCEPTION
        WHEN SQLSTATE 'P0003' THEN RETURN -3;
        WHEN SQLSTATE 'P0004' THEN RETURN -4;
    END;
    RETURN 0;
END $$;

-- ---------------------------------------------------------------- coupons

-- A coupon checked against an order and a postcode: whether it applies, why not (or the coupon's description), its
-- discount, free shipping and its ceiling.
CREATE OR REPLACE FUNCTION dbo.nsfn_orderscupom(cupom_codigo text, pedido bigint, cep text)
RETURNS TABLE(cupomok boolean, cupommsg text, cupomvalor numeric, cupomfretegratis boolean, cupomfretegratisbonus numeric)
LANGUAGE plpgsql STABLE AS $$
DECLARE
    c dbo.tb_cupons;
    v_subtotal numeric;
    v_email text;
    v_desconto numeric;
    v_msg text;
    v_cep text := regexp_replace(coalesce(cep, ''), '[^0-9]', '', 'g');
BEGIN
    SELECT * INTO c FROM dbo.tb_cupons x WHERE upper(x.cupomcodigo) = upper(trim(cupom_codigo)) ORDER BY x.cupomid LIMIT 1;
    SELECT t.subtotal, cl.clienteemail INTO v_subtotal, v_email
    FROM dbo.nsvw_totais t LEFT JOIN dbo.tb_clientes cl ON cl.clienteid = t.clienteid WHERE t.pedidoid = pedido;
    v_msg := CASE WHEN c.cupomid IS NULL THEN 'Cupom inexistente.'
        WHEN v_subtotal IS NULL THEN 'Pedido não encontrado.'
        WHEN c.cupomutilizado THEN 'Cupom já utilizado.'
        WHEN dbo.getdate() NOT BETWEEN c.cupomdatavalidadeini AND c.cupomdatavalidadefim THEN 'Cupom fora do período de validade.'
        WHEN v_subtotal < c.cupommincompra THEN 'Valor da compra abaixo do mínimo exigido pelo cupom.'
        WHEN coalesce(c.cupomemail, '') <> '' AND lower(c.cupomemail) IS DISTINCT FROM lower(v_email) THEN 'Cupom reservado a outro cliente.'
    END;
    IF v_msg IS NOT NULL THEN
        RETURN QUERY SELECT false, v_msg, 0::numeric(19,4), false, 0::numeric(19,4);
        RETURN;
    END IF;
    IF c.cupomtipovalor = 2 THEN
        v_desconto := round(v_subtotal * c.cupomvalor / 100, 2);
    ELSIF c.cupomtipovalor = 3 THEN
        SELECT coalesce(sum(round(i.itemprecofinaldesconto * (ARRAY[c.cupomdescgrupo1, c.cupomdescgrupo2, c.cupomdescgrupo3,
                   c.cupomdescgrupo4, c.cupomdescgrupo5, c.cupomdescgrupo6, c.cupomdescgrupo7, c.cupomdescgrupo8, c.cupomdescgrupo9,
                   c.cupomdescgrupo10])[i.itemgrupodesconto] / 100, 2)), 0)
        INTO v_desconto
        FROM dbo.tb_pedidos_itens i WHERE i.pedidoid = pedido AND NOT i.itempedidocancelado AND i.itemgrupodesconto BETWEEN 1 AND 10;
    ELSE
        v_desconto := c.cupomvalor;
    END IF;
    RETURN QUERY SELECT true, c.cupomdescricao::text, least(v_desconto, v_subtotal)::numeric(19,4),
        c.cupomfretegratis AND v_cep <> ''
            AND (coalesce(c.cupomfretegratiscepini, '') = '' OR v_cep >= c.cupomfretegratiscepini)
            AND (coalesce(c.cupomfretegratiscepfim, '') = '' OR v_cep <= c.cupomfretegratiscepfim),
        CASE WHEN c.cupomfretegratis THEN c.cupomfretegratisbonus ELSE 0 END::numeric(19,4);
END $$;

-- A coupon checked against an order and the order's delivery postcode.
CREATE OR REPLACE FUNCTION dbo.nsp_cupom_calc(cupom_codigo text, id_pedido bigint)
RETURNS TABLE(cupomok boolean, cupommsg text, cupomvalor numeric, cupomfretegratis boolean, cupomfretegratisbonus numeric)
LANGUAGE sql STABLE AS $$
    SELECT * FROM dbo.nsfn_orderscupom(nsp_cupom_calc.cupom_codigo, nsp_cupom_calc.id_pedido,
        (SELECT p.endentregacep FROM dbo.tb_pedidos p WHERE p.pedidoid = nsp_cupom_calc.id_pedido));
$$;

-- A coupon checked against an order's cart and a postcode the customer typed.
CREATE OR REPLACE FUNCTION dbo.nsp_cupom_calc_basket(cupom_codigo text, id_pedido bigint, cep text)
RETURNS TABLE(cupomok boolean, cupommsg text, cupomvalor numeric, cupomfretegratis boolean, cupomfretegratisbonus numeric)
LANGUAGE sql STABLE AS $$
    SELECT * FROM dbo.nsfn_orderscupom(nsp_cupom_calc_basket.cupom_codigo, nsp_cupom_calc_basket.id_pedido, nsp_cupom_calc_basket.cep);
$$;

-- Coupon applied to an open order (code, discount, shipping and its discount; single use spent): 0, -1 no open order.
CREATE OR REPLACE FUNCTION dbo.nsp_pedidoupdatecupom(pedidoid bigint, valorfrete numeric, descontofrete numeric, cupom text, cupomvalor numeric)
RETURNS integer LANGUAGE plpgsql AS $$
#variable_conflict use_column
DECLARE
    v_pid bigint := nsp_pedidoupdatecupom.pedidoid;
BEGIN
    IF NOT EXISTS (SELECT 1 FROM dbo.tb_pedidos p WHERE p.pedidoid = v_pid)
       OR EXISTS (SELECT 1 FROM dbo.tb_pedidos_pagamentos g WHERE g.pedidoid = v_pid AND g.pedidopagtofinalizado) THEN
        RETURN -1;
    END IF;
    UPDATE dbo.tb_pedidos p SET pedidocupom = upper(trim(nsp_pedidoupdatecupom.cupom)) WHERE p.pedidoid = v_pid;
    DELETE FROM dbo.tb_pedidos_descontos d WHERE d.pedidoid = v_pid AND d.descontoid IN (1, 2);
    DELETE FROM dbo.tb_pedidos_adicionais a WHERE a.pedidoid = v_pid AND a.adicionalid = 1;
    INSERT INTO dbo.tb_pedidos_descontos (pedidoid, descontoid, descontopercentual, descontovalor, descontodescr, voa_version)
    VALUES (v_pid, 1, 0, nsp_pedidoupdatecupom.cupomvalor, 'Cupom ' || upper(trim(nsp_pedidoupdatecupom.cupom)), 0);
    IF coalesce(nsp_pedidoupdatecupom.valorfrete, 0) > 0 THEN
        INSERT INTO dbo.tb_pedidos_adicionais (pedidoid, adicionalid, adicionalpercentual, adicionalvalor, adicionaldescr, voa_version)
        VALUES (v_pid, 1, 0, nsp_pedidoupdatecupom.valorfrete, 'Frete', 0);
    END IF;
    IF coalesce(nsp_pedidoupdatecupom.descontofrete, 0) > 0 THEN
        INSERT INTO dbo.tb_pedidos_descontos (pedidoid, descontoid, descontopercentual, descontovalor, descontodescr, voa_version)
        VALUES (v_pid, 2, 0, least(nsp_pedidoupdatecupom.descontofrete, coalesce(nsp_pedidoupdatecupom.valorfrete, 0)), 'Desconto no frete', 0);
    END IF;
    UPDATE dbo.tb_cupons c SET cupomacessos = c.cupomacessos + 1, cupomutilizado = c.cupomutilizado OR c.cupomtipo = 1
    WHERE upper(c.cupomcodigo) = upper(trim(nsp_pedidoupdatecupom.cupom));
    RETURN 0;
END $$;

-- ---------------------------------------------------------------- shipping

-- Shipping quotes for a load (weights, largest side, average volume, value) to a postcode, one per carrier.
CREATE OR REPLACE FUNCTION dbo.nsfn_ordersfrete(cep text, local integer, peso bigint, pesoaereo bigint, pesoterrestre bigint,
    maiorlado integer, volumemedio bigint, valor numeric, gratis boolean)
RETURNS TABLE(transid integer, transnome text, valor_frete numeric, valor_frete_real numeric, prazo_entrega integer, uf text)
LANGUAGE sql STABLE AS $$
    WITH c AS (SELECT regexp_replace(coalesce(nsfn_ordersfrete.cep, ''), '[^0-9]', '', 'g') AS cep),
    t AS (
        SELECT tr.*, CASE tr.transcalculoporcubagemtipo WHEN 1 THEN greatest(nsfn_ordersfrete.peso, nsfn_ordersfrete.pesoaereo)
                                                        WHEN 2 THEN greatest(nsfn_ordersfrete.peso, nsfn_ordersfrete.pesoterrestre)
                                                        ELSE nsfn_ordersfrete.peso END AS pesocobrado
        FROM dbo.tb_frete_transportadoras tr
        WHERE CASE WHEN nsfn_ordersfrete.local = 2 THEN tr.transativotelevendas ELSE tr.transativoloja END
          AND (tr.transladoembalagemlimite <= 0 OR nsfn_ordersfrete.maiorlado <= tr.transladoembalagemlimite)
          AND (tr.transvolumemediolimite <= 0 OR nsfn_ordersfrete.volumemedio <= tr.transvolumemediolimite)),
    q AS (
        SELECT t.transid, t.transnome, t.transprioridade, f.freteuf, f.freteprazoentrega + t.transprazoadicional AS prazo,
               f.fretepreconormal
               + CASE WHEN t.transpesoinicioadicional > 0 AND t.pesocobrado > t.transpesoinicioadicional
                      THEN ceil((t.pesocobrado - t.transpesoinicioadicional) / 1000.0) * f.freteprecoadicional ELSE 0 END
               + nsfn_ordersfrete.valor * (f.freteadvalorem + f.fretegris) / 100 + f.fretecat
               + CASE WHEN f.fretepedagiofator > 0 THEN ceil(t.pesocobrado / (f.fretepedagiofator * 1000)) * f.fretepedagiovalor
                      ELSE f.fretepedagiovalor END AS preco
        FROM t CROSS JOIN c
        JOIN LATERAL (SELECT * FROM dbo.tb_fretes_precos_prazos x
                      WHERE x.transid = t.transid AND c.cep <> '' AND c.cep BETWEEN x.fretecepini AND x.fretecepfim
                        AND CASE WHEN t.transpesoinicioadicional > 0 THEN least(t.pesocobrado, t.transpesoinicioadicional) ELSE t.pesocobrado END
                            BETWEEN x.fretepesoinicial AND x.fretepesofinal
                      ORDER BY x.fretepesoinicial DESC, x.freteid LIMIT 1) f ON true
        WHERE t.transpesolimite <= 0 OR t.pesocobrado <= t.transpesolimite)
    SELECT q.transid, q.transnome::text, CASE WHEN nsfn_ordersfrete.gratis THEN 0 ELSE round(q.preco, 2) END::numeric(19,4),
           round(q.preco, 2)::numeric(19,4), q.prazo, q.freteuf::text
    FROM q ORDER BY q.transprioridade, round(q.preco, 2), q.transid;
$$;

-- Whether a postcode is in a free-shipping range of a shipping region in force whose minimum purchase the value reaches.
CREATE OR REPLACE FUNCTION dbo.nsfn_ordersfretegratis(freteregiaoid integer, cep text, valor numeric)
RETURNS boolean LANGUAGE sql STABLE AS $$
    SELECT EXISTS (SELECT 1 FROM dbo.tb_frete_regioes r
                   JOIN dbo.tb_frete_gratis_regioes g ON g.freteregiaoid = r.freteregiaoid
                   WHERE r.freteregiaoid = nsfn_ordersfretegratis.freteregiaoid
                     AND dbo.getdate() BETWEEN r.freteregiaodataini AND r.freteregiaodatafim
                     AND nsfn_ordersfretegratis.valor >= r.freteregiaomincompra
                     AND regexp_replace(coalesce(nsfn_ordersfretegratis.cep, ''), '[^0-9]', '', 'g') BETWEEN g.fretegratiscepini AND g.fretegratiscepfim);
$$;

-- Whether a product delivery region (0: everywhere) covers a postcode.
CREATE OR REPLACE FUNCTION dbo.nsfn_ordersregiaoentrega(produtoregiaoid integer, cep text)
RETURNS boolean LANGUAGE sql STABLE AS $$
    SELECT nsfn_ordersregiaoentrega.produtoregiaoid <= 0 OR EXISTS (
        SELECT 1 FROM dbo.tb_produtos_regioes_entrega r
        WHERE r.produtoregiaoid = nsfn_ordersregiaoentrega.produtoregiaoid
          AND regexp_replace(coalesce(nsfn_ordersregiaoentrega.cep, ''), '[^0-9]', '', 'g') BETWEEN r.produtoregiaocepini AND r.produtoregiaocepfim);
$$;

-- Shipping quotes for one unit of a product (at the customer profile's price) to a postcode, on the store's carriers.
CREATE OR REPLACE FUNCTION dbo.nsp_calcularfreteproduto(produtoid bigint, cepbusca text, clienteperfilid integer)
RETURNS TABLE(transportadora integer, valor_frete numeric, prazo_entrega integer, mensagem text, logradouro text,
              complemento text, bairro text, cidade text, uf text)
LANGUAGE sql STABLE AS $$
    SELECT f.transid, f.valor_frete, f.prazo_entrega,
           CASE WHEN g.gratis THEN 'Frete grátis' ELSE f.transnome END, NULL::text, NULL::text, NULL::text, NULL::text, f.uf
    FROM dbo.tb_produtos pr
    CROSS JOIN LATERAL (SELECT coalesce(dbo.nsfn_orderspreco(pr.produtoid, nsp_calcularfreteproduto.clienteperfilid), 0) AS valor) v
    CROSS JOIN LATERAL (SELECT dbo.nsfn_ordersfretegratis(pr.freteregiaoid, nsp_calcularfreteproduto.cepbusca, v.valor) AS gratis) g
    CROSS JOIN LATERAL dbo.nsfn_ordersfrete(nsp_calcularfreteproduto.cepbusca, 1, pr.produtopeso, pr.produtopesocubadoaereo,
        pr.produtopesocubadoterrestre, greatest(pr.produtoaltura, pr.produtolargura, pr.produtocomprimento),
        pr.produtoaltura::bigint * pr.produtolargura * pr.produtocomprimento, v.valor, g.gratis) f
    WHERE pr.produtoid = nsp_calcularfreteproduto.produtoid
      AND dbo.nsfn_ordersregiaoentrega(pr.produtoregiaoid, nsp_calcularfreteproduto.cepbusca);
$$;

-- Shipping quotes for an order's cart to a postcode.
CREATE OR REPLACE FUNCTION dbo.nsfn_ordersfretepedido(pedidoid bigint, cepbusca text, local integer)
RETURNS TABLE(transid integer, transnome text, valor_frete numeric, valor_frete_real numeric, prazo_entrega integer, uf text)
LANGUAGE sql STABLE AS $$
    WITH i AS (SELECT * FROM dbo.tb_pedidos_itens x WHERE x.pedidoid = nsfn_ordersfretepedido.pedidoid AND NOT x.itempedidocancelado),
    s AS (SELECT sum(i.itempesototal)::bigint AS peso, sum(i.itempesocubadoaereo)::bigint AS aereo,
                 sum(i.itempesocubadoterrestre)::bigint AS terrestre,
                 max(greatest(i.itemalturaemb, i.itemlarguraemb, i.itemcomprimentoemb)) AS lado,
                 (sum(i.itemvolumecubado) / nullif(sum(i.itemquantidade), 0))::bigint AS volume,
                 sum(i.itemprecofinaldesconto) AS valor, count(*) AS linhas,
                 bool_and(dbo.nsfn_ordersregiaoentrega(i.produtoregiaoid, nsfn_ordersfretepedido.cepbusca)) AS entrega
          FROM i)
    SELECT f.* FROM s
    CROSS JOIN LATERAL dbo.nsfn_ordersfrete(nsfn_ordersfretepedido.cepbusca, nsfn_ordersfretepedido.local, s.peso, s.aereo, s.terrestre,
        s.lado, s.volume, s.valor,
        (SELECT bool_and(dbo.nsfn_ordersfretegratis(i.freteregiaoid, nsfn_ordersfretepedido.cepbusca, s.valor)) FROM i)) f
    WHERE s.linhas > 0 AND s.entrega;
$$;

-- Shipping quotes for an order, formatted for the page (carrier name; "R$ 12,50 - até 3 dias úteis").
CREATE OR REPLACE FUNCTION dbo.nsp_calcularfretepedido(pedidoid bigint, cepbusca text, local integer)
RETURNS TABLE(transportadora integer, valor_frete numeric, prazo_entrega integer, mensagem text, logradouro text, complemento text,
              bairro text, cidade text, uf text, valor_frete_real numeric, dadostrans text, transprecoprazo text)
LANGUAGE sql STABLE AS $$
    SELECT f.transid, f.valor_frete, f.prazo_entrega, CASE WHEN f.valor_frete = 0 THEN 'Frete grátis' END,
           NULL::text, NULL::text, NULL::text, NULL::text, f.uf, f.valor_frete_real, f.transnome,
           CASE WHEN f.valor_frete = 0 THEN 'Grátis' ELSE 'R$ ' || replace(replace(replace(to_char(f.valor_frete, 'FM999G999G990D00'), ',', '#'), '.', ','), '#', '.') END
           || ' - até ' || f.prazo_entrega || CASE WHEN f.prazo_entrega = 1 THEN ' dia útil' ELSE ' dias úteis' END
    FROM dbo.nsfn_ordersfretepedido(nsp_calcularfretepedido.pedidoid, nsp_calcularfretepedido.cepbusca, nsp_calcularfretepedido.local) f;
$$;

-- Shipping quotes for an order, unformatted (carrier name; price with a point and days, "12.50;3").
CREATE OR REPLACE FUNCTION dbo.nsp_calcularfretepedidotxt(pedidoid bigint, cepbusca text, local integer)
RETURNS TABLE(transportadora integer, valor_frete numeric, prazo_entrega integer, mensagem text, logradouro text, complemento text,
              bairro text, cidade text, uf text, valor_frete_real numeric, dadostrans text, transprecoprazo text)
LANGUAGE sql STABLE AS $$
    SELECT f.transid, f.valor_frete, f.prazo_entrega, CASE WHEN f.valor_frete = 0 THEN 'Frete grátis' END,
           NULL::text, NULL::text, NULL::text, NULL::text, f.uf, f.valor_frete_real, f.transnome,
           to_char(f.valor_frete, 'FM999999990.00') || ';' || f.prazo_entrega
    FROM dbo.nsfn_ordersfretepedido(nsp_calcularfretepedidotxt.pedidoid, nsp_calcularfretepedidotxt.cepbusca, nsp_calcularfretepedidotxt.local) f;
$$;
